''' <summary>
''' Shows the rows of TBLVERGILER in a grid and lets the user pick one by double-click or Enter. The
''' pick copies that row's Vergi_Kodu and Vergi_Orani into the current row of the line-item grid on
''' the document form that TextBox1 names. Callers must set TextBox1 to one of the exact captions
''' tested in Gonder before this form is used; a caption that matches none writes nothing, and the
''' form just closes. When the picked row's Istisna_Zorunlulugu is True and its code is in one of
''' two listed groups, Gonder opens FrmMuafiyetler or FrmKdvTevkifatListesi and passes on the same
''' caption. It then has the target form recompute its line totals.
''' </summary>
Public Class FrmVergiListesi
    Private Sub FrmVergiListesi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' A new DataSet and BindingSource are built on every load, so the list shows the table as
        ' it stands each time the form opens; nothing is kept between openings.
        Dim Dataset10 As New DataSet
        Dim Bindingsource10 As New BindingSource
        ' Reads every column of TBLVERGILER through the connection baglanti. The columns hidden
        ' and sized below, and those read in Gonder, must all be among the columns this query
        ' returns, or the lookups by name throw.
        Dim komut10 As New SqlClient.SqlCommand("SELECT * FROM TBLVERGILER", baglanti)
        Dim DataAdapter10 As New SqlClient.SqlDataAdapter(komut10)
        ' Fill opens baglanti itself if it is closed and leaves it as it found it. The rows go
        ' into a DataTable named TBLstdnt6, and the next line must use that same name to find it.
        DataAdapter10.Fill(Dataset10, "TBLstdnt6")
        Bindingsource10.DataSource = Dataset10.Tables("TBLstdnt6")
        ' Binding through the BindingSource is what gives the grid its columns, so the column
        ' lookups by name that follow only work after this line has run.
        DataGridView1.DataSource = Bindingsource10

        ' Primary_Key and Istisna_Zorunlulugu are hidden from the user, but hidden columns still
        ' hold their values, which is why Gonder can still read Istisna_Zorunlulugu from the
        ' picked row.
        DataGridView1.Columns("Primary_Key").Visible = False
        DataGridView1.Columns("Istisna_Zorunlulugu").Visible = False
        ' Only the three visible columns get fixed widths; any other column the query returns
        ' keeps the grid's default width.
        DataGridView1.Columns("Vergi_Kodu").Width = 150
        DataGridView1.Columns("Vergi_Aciklamasi").Width = 450
        DataGridView1.Columns("Vergi_Orani").Width = 150

        DataGridView1.Refresh()
    End Sub

    ''' <summary>
    ''' Each If compares TextBox1.Text with one exact caption, and since all the captions differ, at
    ''' most one block runs per call. Every block reads CurrentCell.RowIndex on both DataGridView1
    ''' and the target grid, so both need a current cell. Example: caption "Alım Faturası", picked
    ''' row with Vergi_Kodu "9015" and Istisna_Zorunlulugu True. The code and rate go into
    ''' FrmAlimFaturasi's current row, ReasonCode becomes "", FrmKdvTevkifatListesi opens with that
    ''' caption, Satirtoplamlarial runs, and this form closes.
    ''' </summary>
    Sub Gonder()
        ' The comparison is plain string equality, so the caption must be set exactly as written
        ' here, including the dotless ı.
        If TextBox1.Text = "Satıs Faturası" Then

            ' The values land in whichever row is current in the target's DataGridKalemler,
            ' reached through the form's default instance. The row being edited must therefore
            ' still be selected on that form when the pick happens.
            FrmSatisFaturasi.DataGridKalemler("Vergi_Kodu", FrmSatisFaturasi.DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView1("Vergi_Kodu", DataGridView1.CurrentCell.RowIndex).Value
            FrmSatisFaturasi.DataGridKalemler("Vergi_Orani", FrmSatisFaturasi.DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView1("Vergi_Orani", DataGridView1.CurrentCell.RowIndex).Value
            ' Clearing ReasonCode on every pick drops any value left from an earlier tax code on
            ' the same line, so a row that needs no follow-up step never keeps an old reason.
            FrmSatisFaturasi.DataGridKalemler("ReasonCode", FrmSatisFaturasi.DataGridKalemler.CurrentCell.RowIndex).Value = ""
            ' The follow-up forms open only when this flag is True. A True flag with a code in
            ' neither Case list, for example "0072", opens nothing, and the copied values stand as
            ' they are.
            If DataGridView1("Istisna_Zorunlulugu", DataGridView1.CurrentCell.RowIndex).Value = True Then
                ' Select Case compares the cell value with these string literals, so a code must
                ' equal one of them exactly, leading zeros included, to match.
                Select Case DataGridView1("Vergi_Kodu", DataGridView1.CurrentCell.RowIndex).Value
                    Case "0071", "0073", "0074", "0075", "0076", "0077"
                        ' FrmMuafiyetler gets three inputs: the caption this form itself received,
                        ' "Satır" in TextBox2 and "OTV" in TextBox1. A new document type added
                        ' here needs all three set the same way before Show.
                        FrmMuafiyetler.TextBox3.Text = "Satıs Faturası"
                        FrmMuafiyetler.TextBox2.Text = "Satır"
                        FrmMuafiyetler.TextBox1.Text = "OTV"
                        ' Show is modeless and returns at once, so the line totals below are
                        ' recomputed before the user has picked anything in the follow-up form.
                        FrmMuafiyetler.Show()
                    Case "9015"
                        ' FrmKdvTevkifatListesi gets only the caption, in its TextBox1, the same
                        ' way this form is addressed by its callers.
                        FrmKdvTevkifatListesi.TextBox1.Text = "Satıs Faturası"
                        FrmKdvTevkifatListesi.Show()
                End Select
            End If
            ' Totals are recomputed after the new rate is in the row, and this call runs whether
            ' or not a follow-up form was opened.
            FrmSatisFaturasi.Satirtoplamlarial()
        End If
        ' Same steps as the block above, aimed at FrmVerilenFiyatFarkiFaturasi.
        If TextBox1.Text = "Verilen Fiyat Farkı Faturası" Then

            FrmVerilenFiyatFarkiFaturasi.DataGridKalemler("Vergi_Kodu", FrmVerilenFiyatFarkiFaturasi.DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView1("Vergi_Kodu", DataGridView1.CurrentCell.RowIndex).Value
            FrmVerilenFiyatFarkiFaturasi.DataGridKalemler("Vergi_Orani", FrmVerilenFiyatFarkiFaturasi.DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView1("Vergi_Orani", DataGridView1.CurrentCell.RowIndex).Value
            FrmVerilenFiyatFarkiFaturasi.DataGridKalemler("ReasonCode", FrmVerilenFiyatFarkiFaturasi.DataGridKalemler.CurrentCell.RowIndex).Value = ""
            ' The flag and code are always read from the picked row in DataGridView1, not from the
            ' target grid, so the target's own columns play no part in choosing a follow-up form.
            If DataGridView1("Istisna_Zorunlulugu", DataGridView1.CurrentCell.RowIndex).Value = True Then
                Select Case DataGridView1("Vergi_Kodu", DataGridView1.CurrentCell.RowIndex).Value
                    Case "0071", "0073", "0074", "0075", "0076", "0077"
                        FrmMuafiyetler.TextBox3.Text = "Verilen Fiyat Farkı Faturası"
                        FrmMuafiyetler.TextBox2.Text = "Satır"
                        FrmMuafiyetler.TextBox1.Text = "OTV"
                        FrmMuafiyetler.Show()
                    Case "9015"
                        FrmKdvTevkifatListesi.TextBox1.Text = "Verilen Fiyat Farkı Faturası"
                        FrmKdvTevkifatListesi.Show()
                End Select
            End If
            FrmVerilenFiyatFarkiFaturasi.Satirtoplamlarial()
        End If

        ' Same steps, aimed at FrmVerilenVadeFarkiFaturasi.
        If TextBox1.Text = "Verilen Vade Farkı Faturası" Then

            FrmVerilenVadeFarkiFaturasi.DataGridKalemler("Vergi_Kodu", FrmVerilenVadeFarkiFaturasi.DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView1("Vergi_Kodu", DataGridView1.CurrentCell.RowIndex).Value
            FrmVerilenVadeFarkiFaturasi.DataGridKalemler("Vergi_Orani", FrmVerilenVadeFarkiFaturasi.DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView1("Vergi_Orani", DataGridView1.CurrentCell.RowIndex).Value
            FrmVerilenVadeFarkiFaturasi.DataGridKalemler("ReasonCode", FrmVerilenVadeFarkiFaturasi.DataGridKalemler.CurrentCell.RowIndex).Value = ""
            If DataGridView1("Istisna_Zorunlulugu", DataGridView1.CurrentCell.RowIndex).Value = True Then
                Select Case DataGridView1("Vergi_Kodu", DataGridView1.CurrentCell.RowIndex).Value
                    Case "0071", "0073", "0074", "0075", "0076", "0077"
                        FrmMuafiyetler.TextBox3.Text = "Verilen Vade Farkı Faturası"
                        FrmMuafiyetler.TextBox2.Text = "Satır"
                        FrmMuafiyetler.TextBox1.Text = "OTV"
                        FrmMuafiyetler.Show()
                    Case "9015"
                        FrmKdvTevkifatListesi.TextBox1.Text = "Verilen Vade Farkı Faturası"
                        FrmKdvTevkifatListesi.Show()
                End Select
            End If
            ' This form's totals method is called as Satirtoplamial, the same spelling used for
            ' FrmAlinanVadeFarkiFaturasi further down, unlike the Satirtoplamlarial called on the
            ' other targets.
            FrmVerilenVadeFarkiFaturasi.Satirtoplamial()
        End If

        ' Every document type has its own full copy of the steps. A change to the copy rules, such
        ' as a new code in a Case list, must be made in every block, or that one document type
        ' will behave differently.
        If TextBox1.Text = "Verilen Hizmet Faturası" Then

            FrmVerilenHizmetFaturasi.DataGridKalemler("Vergi_Kodu", FrmVerilenHizmetFaturasi.DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView1("Vergi_Kodu", DataGridView1.CurrentCell.RowIndex).Value
            FrmVerilenHizmetFaturasi.DataGridKalemler("Vergi_Orani", FrmVerilenHizmetFaturasi.DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView1("Vergi_Orani", DataGridView1.CurrentCell.RowIndex).Value
            FrmVerilenHizmetFaturasi.DataGridKalemler("ReasonCode", FrmVerilenHizmetFaturasi.DataGridKalemler.CurrentCell.RowIndex).Value = ""
            If DataGridView1("Istisna_Zorunlulugu", DataGridView1.CurrentCell.RowIndex).Value = True Then
                Select Case DataGridView1("Vergi_Kodu", DataGridView1.CurrentCell.RowIndex).Value
                    Case "0071", "0073", "0074", "0075", "0076", "0077"
                        FrmMuafiyetler.TextBox3.Text = "Verilen Hizmet Faturası"
                        FrmMuafiyetler.TextBox2.Text = "Satır"
                        FrmMuafiyetler.TextBox1.Text = "OTV"
                        FrmMuafiyetler.Show()
                    Case "9015"
                        FrmKdvTevkifatListesi.TextBox1.Text = "Verilen Hizmet Faturası"
                        FrmKdvTevkifatListesi.Show()
                End Select
            End If
            FrmVerilenHizmetFaturasi.Satirtoplamlarial()
        End If

        ' Same steps, aimed at FrmVerilenIadeFaturasi.
        If TextBox1.Text = "Verilen Iade Faturası" Then

            FrmVerilenIadeFaturasi.DataGridKalemler("Vergi_Kodu", FrmVerilenIadeFaturasi.DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView1("Vergi_Kodu", DataGridView1.CurrentCell.RowIndex).Value
            FrmVerilenIadeFaturasi.DataGridKalemler("Vergi_Orani", FrmVerilenIadeFaturasi.DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView1("Vergi_Orani", DataGridView1.CurrentCell.RowIndex).Value
            FrmVerilenIadeFaturasi.DataGridKalemler("ReasonCode", FrmVerilenIadeFaturasi.DataGridKalemler.CurrentCell.RowIndex).Value = ""
            If DataGridView1("Istisna_Zorunlulugu", DataGridView1.CurrentCell.RowIndex).Value = True Then
                Select Case DataGridView1("Vergi_Kodu", DataGridView1.CurrentCell.RowIndex).Value
                    Case "0071", "0073", "0074", "0075", "0076", "0077"
                        FrmMuafiyetler.TextBox3.Text = "Verilen Iade Faturası"
                        FrmMuafiyetler.TextBox2.Text = "Satır"
                        FrmMuafiyetler.TextBox1.Text = "OTV"
                        FrmMuafiyetler.Show()
                    Case "9015"
                        FrmKdvTevkifatListesi.TextBox1.Text = "Verilen Iade Faturası"
                        FrmKdvTevkifatListesi.Show()
                End Select
            End If
            FrmVerilenIadeFaturasi.Satirtoplamlarial()
        End If

        ' The target grids are addressed by column name, so each DataGridKalemler reached here,
        ' this dispatch note form's included, must have columns named Vergi_Kodu, Vergi_Orani and
        ' ReasonCode.
        If TextBox1.Text = "Satıs Irsaliyesi" Then

            FrmSatisIrsaliyesi.DataGridKalemler("Vergi_Kodu", FrmSatisIrsaliyesi.DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView1("Vergi_Kodu", DataGridView1.CurrentCell.RowIndex).Value
            FrmSatisIrsaliyesi.DataGridKalemler("Vergi_Orani", FrmSatisIrsaliyesi.DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView1("Vergi_Orani", DataGridView1.CurrentCell.RowIndex).Value
            FrmSatisIrsaliyesi.DataGridKalemler("ReasonCode", FrmSatisIrsaliyesi.DataGridKalemler.CurrentCell.RowIndex).Value = ""
            If DataGridView1("Istisna_Zorunlulugu", DataGridView1.CurrentCell.RowIndex).Value = True Then
                Select Case DataGridView1("Vergi_Kodu", DataGridView1.CurrentCell.RowIndex).Value
                    Case "0071", "0073", "0074", "0075", "0076", "0077"
                        FrmMuafiyetler.TextBox3.Text = "Satıs Irsaliyesi"
                        FrmMuafiyetler.TextBox2.Text = "Satır"
                        FrmMuafiyetler.TextBox1.Text = "OTV"
                        FrmMuafiyetler.Show()
                    Case "9015"
                        FrmKdvTevkifatListesi.TextBox1.Text = "Satıs Irsaliyesi"
                        FrmKdvTevkifatListesi.Show()
                End Select
            End If
            FrmSatisIrsaliyesi.Satirtoplamlarial()
        End If

        ' Same steps, aimed at FrmVerilenProformaFatura.
        If TextBox1.Text = "Verilen Proforma Fatura" Then

            FrmVerilenProformaFatura.DataGridKalemler("Vergi_Kodu", FrmVerilenProformaFatura.DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView1("Vergi_Kodu", DataGridView1.CurrentCell.RowIndex).Value
            FrmVerilenProformaFatura.DataGridKalemler("Vergi_Orani", FrmVerilenProformaFatura.DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView1("Vergi_Orani", DataGridView1.CurrentCell.RowIndex).Value
            FrmVerilenProformaFatura.DataGridKalemler("ReasonCode", FrmVerilenProformaFatura.DataGridKalemler.CurrentCell.RowIndex).Value = ""
            If DataGridView1("Istisna_Zorunlulugu", DataGridView1.CurrentCell.RowIndex).Value = True Then
                Select Case DataGridView1("Vergi_Kodu", DataGridView1.CurrentCell.RowIndex).Value
                    Case "0071", "0073", "0074", "0075", "0076", "0077"
                        FrmMuafiyetler.TextBox3.Text = "Verilen Proforma Fatura"
                        FrmMuafiyetler.TextBox2.Text = "Satır"
                        FrmMuafiyetler.TextBox1.Text = "OTV"
                        FrmMuafiyetler.Show()
                    Case "9015"
                        FrmKdvTevkifatListesi.TextBox1.Text = "Verilen Proforma Fatura"
                        FrmKdvTevkifatListesi.Show()
                End Select
            End If
            FrmVerilenProformaFatura.Satirtoplamlarial()
        End If

        ' Same steps, aimed at FrmAlimFaturasi; this is the block traced in the example above
        ' Gonder.
        If TextBox1.Text = "Alım Faturası" Then

            FrmAlimFaturasi.DataGridKalemler("Vergi_Kodu", FrmAlimFaturasi.DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView1("Vergi_Kodu", DataGridView1.CurrentCell.RowIndex).Value
            FrmAlimFaturasi.DataGridKalemler("Vergi_Orani", FrmAlimFaturasi.DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView1("Vergi_Orani", DataGridView1.CurrentCell.RowIndex).Value
            FrmAlimFaturasi.DataGridKalemler("ReasonCode", FrmAlimFaturasi.DataGridKalemler.CurrentCell.RowIndex).Value = ""
            If DataGridView1("Istisna_Zorunlulugu", DataGridView1.CurrentCell.RowIndex).Value = True Then
                Select Case DataGridView1("Vergi_Kodu", DataGridView1.CurrentCell.RowIndex).Value
                    Case "0071", "0073", "0074", "0075", "0076", "0077"
                        FrmMuafiyetler.TextBox3.Text = "Alım Faturası"
                        FrmMuafiyetler.TextBox2.Text = "Satır"
                        FrmMuafiyetler.TextBox1.Text = "OTV"
                        FrmMuafiyetler.Show()
                    Case "9015"
                        FrmKdvTevkifatListesi.TextBox1.Text = "Alım Faturası"
                        FrmKdvTevkifatListesi.Show()
                End Select
            End If
            FrmAlimFaturasi.Satirtoplamlarial()
        End If

        ' Same steps, aimed at FrmAlinanIadeFaturasi.
        If TextBox1.Text = "Alınan Iade Faturası" Then

            FrmAlinanIadeFaturasi.DataGridKalemler("Vergi_Kodu", FrmAlinanIadeFaturasi.DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView1("Vergi_Kodu", DataGridView1.CurrentCell.RowIndex).Value
            FrmAlinanIadeFaturasi.DataGridKalemler("Vergi_Orani", FrmAlinanIadeFaturasi.DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView1("Vergi_Orani", DataGridView1.CurrentCell.RowIndex).Value
            FrmAlinanIadeFaturasi.DataGridKalemler("ReasonCode", FrmAlinanIadeFaturasi.DataGridKalemler.CurrentCell.RowIndex).Value = ""
            If DataGridView1("Istisna_Zorunlulugu", DataGridView1.CurrentCell.RowIndex).Value = True Then
                Select Case DataGridView1("Vergi_Kodu", DataGridView1.CurrentCell.RowIndex).Value
                    Case "0071", "0073", "0074", "0075", "0076", "0077"
                        FrmMuafiyetler.TextBox3.Text = "Alınan Iade Faturası"
                        FrmMuafiyetler.TextBox2.Text = "Satır"
                        FrmMuafiyetler.TextBox1.Text = "OTV"
                        FrmMuafiyetler.Show()
                    Case "9015"
                        FrmKdvTevkifatListesi.TextBox1.Text = "Alınan Iade Faturası"
                        FrmKdvTevkifatListesi.Show()
                End Select
            End If
            FrmAlinanIadeFaturasi.Satirtoplamlarial()
        End If

        ' Same steps, aimed at FrmAlinanHizmetFaturasi.
        If TextBox1.Text = "Alınan Hizmet Faturası" Then

            FrmAlinanHizmetFaturasi.DataGridKalemler("Vergi_Kodu", FrmAlinanHizmetFaturasi.DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView1("Vergi_Kodu", DataGridView1.CurrentCell.RowIndex).Value
            FrmAlinanHizmetFaturasi.DataGridKalemler("Vergi_Orani", FrmAlinanHizmetFaturasi.DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView1("Vergi_Orani", DataGridView1.CurrentCell.RowIndex).Value
            FrmAlinanHizmetFaturasi.DataGridKalemler("ReasonCode", FrmAlinanHizmetFaturasi.DataGridKalemler.CurrentCell.RowIndex).Value = ""
            If DataGridView1("Istisna_Zorunlulugu", DataGridView1.CurrentCell.RowIndex).Value = True Then
                Select Case DataGridView1("Vergi_Kodu", DataGridView1.CurrentCell.RowIndex).Value
                    Case "0071", "0073", "0074", "0075", "0076", "0077"
                        FrmMuafiyetler.TextBox3.Text = "Alınan Hizmet Faturası"
                        FrmMuafiyetler.TextBox2.Text = "Satır"
                        FrmMuafiyetler.TextBox1.Text = "OTV"
                        FrmMuafiyetler.Show()
                    Case "9015"
                        FrmKdvTevkifatListesi.TextBox1.Text = "Alınan Hizmet Faturası"
                        FrmKdvTevkifatListesi.Show()
                End Select
            End If
            FrmAlinanHizmetFaturasi.Satirtoplamlarial()
        End If

        ' This target is named with the prefix Form instead of Frm, so a search by the Frm prefix
        ' will not find this block.
        If TextBox1.Text = "Alınan Proforma Fatura" Then

            FormAlinanProformaFatura.DataGridKalemler("Vergi_Kodu", FormAlinanProformaFatura.DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView1("Vergi_Kodu", DataGridView1.CurrentCell.RowIndex).Value
            FormAlinanProformaFatura.DataGridKalemler("Vergi_Orani", FormAlinanProformaFatura.DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView1("Vergi_Orani", DataGridView1.CurrentCell.RowIndex).Value
            FormAlinanProformaFatura.DataGridKalemler("ReasonCode", FormAlinanProformaFatura.DataGridKalemler.CurrentCell.RowIndex).Value = ""
            If DataGridView1("Istisna_Zorunlulugu", DataGridView1.CurrentCell.RowIndex).Value = True Then
                Select Case DataGridView1("Vergi_Kodu", DataGridView1.CurrentCell.RowIndex).Value
                    Case "0071", "0073", "0074", "0075", "0076", "0077"
                        FrmMuafiyetler.TextBox3.Text = "Alınan Proforma Fatura"
                        FrmMuafiyetler.TextBox2.Text = "Satır"
                        FrmMuafiyetler.TextBox1.Text = "OTV"
                        FrmMuafiyetler.Show()
                    Case "9015"
                        FrmKdvTevkifatListesi.TextBox1.Text = "Alınan Proforma Fatura"
                        FrmKdvTevkifatListesi.Show()
                End Select
            End If
            FormAlinanProformaFatura.Satirtoplamlarial()
        End If

        If TextBox1.Text = "Alınan Fiyat Farkı Faturası" Then

            ' DataGridkalemler is written here with a lower-case k. Visual Basic identifiers
            ' ignore case, so the spelling does not change which member is used.
            FrmAlinanFiyatFarkiFaturasi.DataGridkalemler("Vergi_Kodu", FrmAlinanFiyatFarkiFaturasi.DataGridkalemler.CurrentCell.RowIndex).Value = DataGridView1("Vergi_Kodu", DataGridView1.CurrentCell.RowIndex).Value
            FrmAlinanFiyatFarkiFaturasi.DataGridkalemler("Vergi_Orani", FrmAlinanFiyatFarkiFaturasi.DataGridkalemler.CurrentCell.RowIndex).Value = DataGridView1("Vergi_Orani", DataGridView1.CurrentCell.RowIndex).Value
            FrmAlinanFiyatFarkiFaturasi.DataGridkalemler("ReasonCode", FrmAlinanFiyatFarkiFaturasi.DataGridkalemler.CurrentCell.RowIndex).Value = ""
            If DataGridView1("Istisna_Zorunlulugu", DataGridView1.CurrentCell.RowIndex).Value = True Then
                Select Case DataGridView1("Vergi_Kodu", DataGridView1.CurrentCell.RowIndex).Value
                    Case "0071", "0073", "0074", "0075", "0076", "0077"
                        FrmMuafiyetler.TextBox3.Text = "Alınan Fiyat Farkı Faturası"
                        FrmMuafiyetler.TextBox2.Text = "Satır"
                        FrmMuafiyetler.TextBox1.Text = "OTV"
                        FrmMuafiyetler.Show()
                    Case "9015"
                        FrmKdvTevkifatListesi.TextBox1.Text = "Alınan Fiyat Farkı Faturası"
                        FrmKdvTevkifatListesi.Show()
                End Select
            End If
            FrmAlinanFiyatFarkiFaturasi.Satirtoplamlarial()
        End If

        ' Same steps, aimed at FrmAlinanVadeFarkiFaturasi.
        If TextBox1.Text = "Alınan Vade Farkı Faturası" Then

            FrmAlinanVadeFarkiFaturasi.DataGridkalemler("Vergi_Kodu", FrmAlinanVadeFarkiFaturasi.DataGridkalemler.CurrentCell.RowIndex).Value = DataGridView1("Vergi_Kodu", DataGridView1.CurrentCell.RowIndex).Value
            FrmAlinanVadeFarkiFaturasi.DataGridkalemler("Vergi_Orani", FrmAlinanVadeFarkiFaturasi.DataGridkalemler.CurrentCell.RowIndex).Value = DataGridView1("Vergi_Orani", DataGridView1.CurrentCell.RowIndex).Value
            FrmAlinanVadeFarkiFaturasi.DataGridkalemler("ReasonCode", FrmAlinanVadeFarkiFaturasi.DataGridkalemler.CurrentCell.RowIndex).Value = ""
            If DataGridView1("Istisna_Zorunlulugu", DataGridView1.CurrentCell.RowIndex).Value = True Then
                Select Case DataGridView1("Vergi_Kodu", DataGridView1.CurrentCell.RowIndex).Value
                    Case "0071", "0073", "0074", "0075", "0076", "0077"
                        FrmMuafiyetler.TextBox3.Text = "Alınan Vade Farkı Faturası"
                        FrmMuafiyetler.TextBox2.Text = "Satır"
                        FrmMuafiyetler.TextBox1.Text = "OTV"
                        FrmMuafiyetler.Show()
                    Case "9015"
                        FrmKdvTevkifatListesi.TextBox1.Text = "Alınan Vade Farkı Faturası"
                        FrmKdvTevkifatListesi.Show()
                End Select
            End If
            FrmAlinanVadeFarkiFaturasi.Satirtoplamial()
        End If

        ' Close runs after any block or after none, so an unknown caption ends the same way as a
        ' pick. A follow-up form opened above is a separate form and stays open.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Gonder works from CurrentCell, not from where the click landed, so the row acted on is
    ''' whichever row is current when the deferred call runs.
    ''' </summary>
    Private Sub DataGridView1_DoubleClick(sender As Object, e As EventArgs) Handles DataGridView1.DoubleClick
        BeginInvoke(New MethodInvoker(AddressOf Gonder)) ' after the click: Mono's grid goes on using itself after this event, and the pick disposes the form
    End Sub

    ''' <summary>
    ''' Enter runs Gonder at once on the current row, without the deferral used for double-click;
    ''' every other key is ignored here.
    ''' </summary>
    Private Sub DataGridView1_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView1.KeyDown
        If e.KeyCode = Keys.Enter Then
            Gonder()
        End If
    End Sub
End Class
