' Lists rows of TBLMUAFIYET filtered by the exemption type in TextBox1 and writes the chosen row's
' Kod into a field of another open form. Yenile runs when the form is shown. It fills a DataSet
' through a SqlDataAdapter on the shared connection baglanti and binds the result to DataGridView1
' through a BindingSource. Gonder runs on a double-click (deferred) or on Return in the grid. It
' reads TextBox2 for the target level (header or line), TextBox1 for the type and TextBox3 for the
' target document, then closes the picker. All three text boxes have to be filled before the form
' appears, because Yenile reads TextBox1 at that moment.
Imports System.Data.DataTable
Imports System.Data
Imports System.Data.SqlClient


Public Class FrmMuafiyetler
    ''' <summary>
    ''' Each call builds a new DataSet, adapter and BindingSource and rebinds the grid, so calling
    ''' it again replaces the rows instead of adding to them.
    ''' </summary>
    Public Sub Yenile()
        Dim ds As New DataSet
        Dim kmt As SqlCommand
        Dim da As SqlDataAdapter
        Dim bs As New BindingSource


        ' str is set only when TextBox1 holds exactly "OTV", "KDV" or "OZEL MATRAH". The
        ' comparison is ordinal and case-sensitive, so "kdv" or a trailing space matches none of
        ' the three.
        Dim str As String

        If TextBox1.Text = "OTV" Then
            str = "SELECT * FROM TBLMUAFIYET WHERE Tur='OTV'"
        End If

        If TextBox1.Text = "KDV" Then
            str = "SELECT * FROM TBLMUAFIYET WHERE Tur='KDV'"
        End If

        If TextBox1.Text = "OZEL MATRAH" Then
            str = "SELECT * FROM TBLMUAFIYET WHERE Tur='OZEL MATRAH'"
        End If

        ' Fill opens baglanti itself if it is closed and closes it again afterwards. If the
        ' connection is already open, Fill leaves it open.
        kmt = New SqlCommand(str, baglanti)
        da = New SqlDataAdapter(kmt)
        ' "TBLstdnt6" is only the table's key inside ds. The next line reads the table back under
        ' the same key.
        da.Fill(ds, "TBLstdnt6")
        bs.DataSource = ds.Tables("TBLstdnt6")
        DataGridView1.DataSource = bs

        ' These column names come from SELECT * on TBLMUAFIYET. If the table lacks Primary_Key,
        ' Kod or Aciklama, these lines fail at runtime.
        DataGridView1.Columns("Primary_Key").Visible = False
        DataGridView1.Columns("Kod").Width = 150
        DataGridView1.Columns("Aciklama").Width = 450
        DataGridView1.Refresh()
    End Sub

    ''' <summary>
    ''' The list loads once, when the form first becomes visible, so TextBox1 has to be set before
    ''' Show is called.
    ''' </summary>
    Private Sub FrmMuafiyetler_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Yenile()
    End Sub

    ''' <summary>
    ''' Takes Kod from the grid's current row. At header level ("Ft Baslık"), a KDV code goes to
    ''' TextBox8, an OTV code to TextBox25, and an OZEL MATRAH code to txtomkodu of the target
    ''' invoice form. At line level ("Satır"), the code goes into the ReasonCode cell of the target
    ''' form's current line, whatever TextBox1 holds. The Frm... names here are the project's
    ''' default form instances. For example, TextBox2 "Satır", TextBox3 "Alım Irsaliyesi" and a
    ''' selected Kod "A1" set ReasonCode of FrmAlimIrsaliyesi's current line to "A1".
    ''' </summary>
    Sub Gonder()
        ' Every comparison below is exact text and includes Turkish letters such as ı and ş. The
        ' opener has to pass these strings exactly, or no branch matches.
        If TextBox2.Text = "Ft Baslık" Then
            If TextBox1.Text = "KDV" Then
                If TextBox3.Text = "Satıs Faturası" Then
                    ' The cell value is an Object and is converted to String when assigned. A
                    ' DBNull in Kod raises InvalidCastException instead of producing an empty
                    ' text.
                    FrmSatisFaturasi.TextBox8.Text = DataGridView1("Kod", DataGridView1.CurrentCell.RowIndex).Value
                End If
                If TextBox3.Text = "Verilen Fiyat Farkı Faturası" Then
                    FrmVerilenFiyatFarkiFaturasi.TextBox8.Text = DataGridView1("Kod", DataGridView1.CurrentCell.RowIndex).Value
                End If
                If TextBox3.Text = "Verilen Vade Farkı Faturası" Then
                    FrmVerilenVadeFarkiFaturasi.TextBox8.Text = DataGridView1("Kod", DataGridView1.CurrentCell.RowIndex).Value
                End If

                If TextBox3.Text = "Verilen Hizmet Faturası" Then
                    FrmVerilenHizmetFaturasi.TextBox8.Text = DataGridView1("Kod", DataGridView1.CurrentCell.RowIndex).Value
                End If

                If TextBox3.Text = "Verilen Iade Faturası" Then
                    FrmVerilenIadeFaturasi.TextBox8.Text = DataGridView1("Kod", DataGridView1.CurrentCell.RowIndex).Value
                End If

                If TextBox3.Text = "Alım Faturası" Then
                    FrmAlimFaturasi.TextBox8.Text = DataGridView1("Kod", DataGridView1.CurrentCell.RowIndex).Value
                End If

                If TextBox3.Text = "Alınan Iade Faturası" Then
                    FrmAlinanIadeFaturasi.TextBox8.Text = DataGridView1("Kod", DataGridView1.CurrentCell.RowIndex).Value
                End If

                If TextBox3.Text = "Alınan Hizmet Faturası" Then
                    FrmAlinanHizmetFaturasi.TextBox8.Text = DataGridView1("Kod", DataGridView1.CurrentCell.RowIndex).Value
                End If
                If TextBox3.Text = "Alınan Proforma Fatura" Then
                    FormAlinanProformaFatura.TextBox8.Text = DataGridView1("Kod", DataGridView1.CurrentCell.RowIndex).Value
                End If
                If TextBox3.Text = "Alınan Fiyat Farkı Faturası" Then
                    FrmAlinanFiyatFarkiFaturasi.TextBox8.Text = DataGridView1("Kod", DataGridView1.CurrentCell.RowIndex).Value
                End If
                If TextBox3.Text = "Alınan Vade Farkı Faturası" Then
                    FrmAlinanVadeFarkiFaturasi.TextBox8.Text = DataGridView1("Kod", DataGridView1.CurrentCell.RowIndex).Value
                End If
            End If
            ' For OZEL MATRAH, Satıs Faturası is the only target handled, and the code goes to
            ' txtomkodu rather than TextBox8.
            If TextBox1.Text = "OZEL MATRAH" Then
                If TextBox3.Text = "Satıs Faturası" Then
                    FrmSatisFaturasi.txtomkodu.Text = DataGridView1("Kod", DataGridView1.CurrentCell.RowIndex).Value
                End If
            End If
            ' OTV mirrors the KDV list but writes to TextBox25, so the two header codes can be
            ' kept side by side on the same invoice form.
            If TextBox1.Text = "OTV" Then
                If TextBox3.Text = "Satıs Faturası" Then
                    FrmSatisFaturasi.TextBox25.Text = DataGridView1("Kod", DataGridView1.CurrentCell.RowIndex).Value
                End If
                If TextBox3.Text = "Verilen Fiyat Farkı Faturası" Then
                    FrmVerilenFiyatFarkiFaturasi.TextBox25.Text = DataGridView1("Kod", DataGridView1.CurrentCell.RowIndex).Value
                End If
                If TextBox3.Text = "Verilen Vade Farkı Faturası" Then
                    FrmVerilenVadeFarkiFaturasi.TextBox25.Text = DataGridView1("Kod", DataGridView1.CurrentCell.RowIndex).Value
                End If

                If TextBox3.Text = "Verilen Hizmet Faturası" Then
                    FrmVerilenHizmetFaturasi.TextBox25.Text = DataGridView1("Kod", DataGridView1.CurrentCell.RowIndex).Value
                End If

                If TextBox3.Text = "Verilen Iade Faturası" Then
                    FrmVerilenIadeFaturasi.TextBox25.Text = DataGridView1("Kod", DataGridView1.CurrentCell.RowIndex).Value
                End If

                If TextBox3.Text = "Alım Faturası" Then
                    FrmAlimFaturasi.TextBox25.Text = DataGridView1("Kod", DataGridView1.CurrentCell.RowIndex).Value
                End If

                If TextBox3.Text = "Alınan Iade Faturası" Then
                    FrmAlinanIadeFaturasi.TextBox25.Text = DataGridView1("Kod", DataGridView1.CurrentCell.RowIndex).Value
                End If

                If TextBox3.Text = "Alınan Hizmet Faturası" Then
                    FrmAlinanHizmetFaturasi.TextBox25.Text = DataGridView1("Kod", DataGridView1.CurrentCell.RowIndex).Value
                End If
                If TextBox3.Text = "Alınan Proforma Fatura" Then
                    FormAlinanProformaFatura.TextBox25.Text = DataGridView1("Kod", DataGridView1.CurrentCell.RowIndex).Value
                End If
                If TextBox3.Text = "Alınan Fiyat Farkı Faturası" Then
                    FrmAlinanFiyatFarkiFaturasi.TextBox25.Text = DataGridView1("Kod", DataGridView1.CurrentCell.RowIndex).Value
                End If
                If TextBox3.Text = "Alınan Vade Farkı Faturası" Then
                End If
            End If
        End If


        ' Line level needs a current cell in the target form's DataGridKalemler. If CurrentCell is
        ' Nothing there, reading RowIndex throws before anything is written.
        If TextBox2.Text = "Satır" Then
            If TextBox3.Text = "Satıs Faturası" Then
                ' Only the row that holds the current cell in the target grid receives the code.
                ' Other lines of the document keep their ReasonCode.
                FrmSatisFaturasi.DataGridKalemler("ReasonCode", FrmSatisFaturasi.DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView1("Kod", DataGridView1.CurrentCell.RowIndex).Value
            End If
            If TextBox3.Text = "Alım Irsaliyesi" Then
                FrmAlimIrsaliyesi.DataGridKalemler("ReasonCode", FrmAlimIrsaliyesi.DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView1("Kod", DataGridView1.CurrentCell.RowIndex).Value
            End If
            If TextBox3.Text = "Alınan Iade Irsaliyesi" Then
                FrmAlinanIadeIrsaliyesi.DataGridKalemler("ReasonCode", FrmAlinanIadeIrsaliyesi.DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView1("Kod", DataGridView1.CurrentCell.RowIndex).Value
            End If
            If TextBox3.Text = "Verilen Fiyat Farkı Faturası" Then
                FrmVerilenFiyatFarkiFaturasi.DataGridKalemler("ReasonCode", FrmVerilenFiyatFarkiFaturasi.DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView1("Kod", DataGridView1.CurrentCell.RowIndex).Value
            End If
            If TextBox3.Text = "Verilen Vade Farkı Faturası" Then
                FrmVerilenVadeFarkiFaturasi.DataGridKalemler("ReasonCode", FrmVerilenVadeFarkiFaturasi.DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView1("Kod", DataGridView1.CurrentCell.RowIndex).Value
            End If

            If TextBox3.Text = "Verilen Hizmet Faturası" Then
                FrmVerilenHizmetFaturasi.DataGridKalemler("ReasonCode", FrmVerilenHizmetFaturasi.DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView1("Kod", DataGridView1.CurrentCell.RowIndex).Value
            End If

            If TextBox3.Text = "Verilen Iade Faturası" Then
                FrmVerilenIadeFaturasi.DataGridKalemler("ReasonCode", FrmVerilenIadeFaturasi.DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView1("Kod", DataGridView1.CurrentCell.RowIndex).Value
            End If
            If TextBox3.Text = "Satıs Irsaliyesi" Then
                FrmSatisIrsaliyesi.DataGridKalemler("ReasonCode", FrmSatisIrsaliyesi.DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView1("Kod", DataGridView1.CurrentCell.RowIndex).Value
            End If
            If TextBox3.Text = "Verilen Proforma Fatura" Then
                FrmVerilenProformaFatura.DataGridKalemler("ReasonCode", FrmVerilenProformaFatura.DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView1("Kod", DataGridView1.CurrentCell.RowIndex).Value
            End If

            If TextBox3.Text = "Alım Faturası" Then
                FrmAlimFaturasi.DataGridKalemler("ReasonCode", FrmAlimFaturasi.DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView1("Kod", DataGridView1.CurrentCell.RowIndex).Value
            End If

            If TextBox3.Text = "Alınan Iade Faturası" Then
                FrmAlinanIadeFaturasi.DataGridKalemler("ReasonCode", FrmAlinanIadeFaturasi.DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView1("Kod", DataGridView1.CurrentCell.RowIndex).Value
            End If

            If TextBox3.Text = "Alınan Hizmet Faturası" Then
                FrmAlinanHizmetFaturasi.DataGridKalemler("ReasonCode", FrmAlinanHizmetFaturasi.DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView1("Kod", DataGridView1.CurrentCell.RowIndex).Value
            End If
            If TextBox3.Text = "Alınan Proforma Fatura" Then
                FormAlinanProformaFatura.DataGridKalemler("ReasonCode", FormAlinanProformaFatura.DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView1("Kod", DataGridView1.CurrentCell.RowIndex).Value
            End If
            If TextBox3.Text = "Alınan Fiyat Farkı Faturası" Then
                ' Visual Basic identifiers are case-insensitive, so DataGridkalemler resolves to
                ' the same member whichever case is used.
                FrmAlinanFiyatFarkiFaturasi.DataGridkalemler("ReasonCode", FrmAlinanFiyatFarkiFaturasi.DataGridkalemler.CurrentCell.RowIndex).Value = DataGridView1("Kod", DataGridView1.CurrentCell.RowIndex).Value

            End If
            If TextBox3.Text = "Alınan Vade Farkı Faturası" Then
                FrmAlinanVadeFarkiFaturasi.DataGridkalemler("ReasonCode", FrmAlinanVadeFarkiFaturasi.DataGridkalemler.CurrentCell.RowIndex).Value = DataGridView1("Kod", DataGridView1.CurrentCell.RowIndex).Value

            End If
        End If
        ' Close runs whether or not a branch matched. An unrecognised combination of text boxes
        ' therefore dismisses the picker without writing anything.
        Me.Close()

    End Sub
    ''' <summary>
    ''' A double-click anywhere on the grid, including a header, sends the row that currently holds
    ''' the focus cell, not necessarily the row under the pointer.
    ''' </summary>
    Private Sub DataGridView1_DoubleClick(sender As Object, e As EventArgs) Handles DataGridView1.DoubleClick
        BeginInvoke(New MethodInvoker(AddressOf Gonder)) ' after the click: Mono's grid goes on using itself after this event, and the pick disposes the form
    End Sub

    ''' <summary>
    ''' Return calls Gonder immediately rather than through BeginInvoke. e.Handled is left False, so
    ''' the grid still receives the key after Gonder returns.
    ''' </summary>
    Private Sub DataGridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyDown
        If e.KeyCode = Keys.Return Then Gonder()
    End Sub


End Class
