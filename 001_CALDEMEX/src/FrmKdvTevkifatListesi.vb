' Shows the withholding codes from TBLTVKFT in a grid and writes the user's choice back into the
' current line of whichever document form opened the list. Load fills the grid once from the
' database. A double-click or the Enter key then runs Gonder. Gonder reads TextBox1 to choose the
' target form, copies the chosen row's Kod and Oran into that form's current line, and closes this
' form. The caller has to put the document name into TextBox1 before the user picks a row;
' otherwise nothing is written, although the form still closes.
Imports System.Data.SqlClient

Public Class FrmKdvTevkifatListesi

    Private Sub FrmKdvTevkifatListesi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The data flows from a DataSet to a BindingSource to the grid. The adapter fills a table
        ' named "tvkft", and the code then reads that same name back to bind it, so the two
        ' strings must match.
        Dim MyDataSet As DataSet = New DataSet
        Dim bs As BindingSource = New BindingSource
        Dim Sorgu As String = "SELECT * FROM TBLTVKFT"
        Dim command As SqlCommand = New SqlCommand(Sorgu, baglanti)
        Dim DataAdapter As SqlDataAdapter = New SqlDataAdapter(command)
        ' Fill opens the shared connection if it is closed and returns it to the state it found it
        ' in. No explicit Open or Close is needed here.
        DataAdapter.Fill(MyDataSet, "tvkft")
        bs.DataSource = MyDataSet.Tables("tvkft")
        DataGridView1.DataSource = bs

        ' Primary_Key, Kod and Aciklama are columns generated from the query result. Each lookup
        ' is used directly, so every one of these names must come back from TBLTVKFT. Primary_Key
        ' is hidden but stays in the bound row.
        DataGridView1.Columns.Item("Primary_Key").Visible = False

        DataGridView1.Columns.Item("Kod").Width = 150

        DataGridView1.Columns.Item("Aciklama").Width = 450
        DataGridView1.Refresh()
    End Sub

    ''' <summary>
    ''' Copies the selected code and rate into the caller's grid. TextBox1 must hold exactly one of
    ''' the document names tested below, matched character for character. Both this grid and the
    ''' target form's DataGridKalemler need a current cell, because the row index is read from
    ''' CurrentCell on each side.
    ''' </summary>
    Sub Gonder()
        ' Each If is independent and tests for an exact string. A name with different spelling or
        ' accents matches none of them and writes nothing. Each target form is reached through its
        ' default instance, so the form being edited must be that instance.
        If TextBox1.Text = "Satıs Faturası" Then
            ' Kod goes into the caller's ReasonCode column and Oran into its Vergi_Orani column,
            ' both on the caller's current row. For example, if row 3 of the caller is current and
            ' the user picks the row whose Kod is "650", the caller's row 3 gets ReasonCode "650"
            ' along with that row's Oran.
            CALDEMEX.FrmSatisFaturasi.DataGridKalemler.Item("ReasonCode", CALDEMEX.FrmSatisFaturasi.DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView1.Item("Kod", DataGridView1.CurrentCell.RowIndex).Value
            CALDEMEX.FrmSatisFaturasi.DataGridKalemler.Item("Vergi_Orani", CALDEMEX.FrmSatisFaturasi.DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView1.Item("Oran", DataGridView1.CurrentCell.RowIndex).Value
        End If
        If TextBox1.Text = "Alım Irsaliyesi" Then
            CALDEMEX.FrmAlimIrsaliyesi.DataGridKalemler.Item("ReasonCode", CALDEMEX.FrmAlimIrsaliyesi.DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView1.Item("Kod", DataGridView1.CurrentCell.RowIndex).Value
            CALDEMEX.FrmAlimIrsaliyesi.DataGridKalemler.Item("Vergi_Orani", CALDEMEX.FrmAlimIrsaliyesi.DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView1.Item("Oran", DataGridView1.CurrentCell.RowIndex).Value
        End If
        If TextBox1.Text = "Alınan Iade Irsaliyesi" Then
            CALDEMEX.FrmAlinanIadeIrsaliyesi.DataGridKalemler.Item("ReasonCode", CALDEMEX.FrmAlinanIadeIrsaliyesi.DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView1.Item("Kod", DataGridView1.CurrentCell.RowIndex).Value
            CALDEMEX.FrmAlinanIadeIrsaliyesi.DataGridKalemler.Item("Vergi_Orani", CALDEMEX.FrmAlinanIadeIrsaliyesi.DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView1.Item("Oran", DataGridView1.CurrentCell.RowIndex).Value
        End If
        If TextBox1.Text = "Verilen Fiyat Farkı Faturası" Then
            CALDEMEX.FrmVerilenFiyatFarkiFaturasi.DataGridKalemler.Item("ReasonCode", CALDEMEX.FrmVerilenFiyatFarkiFaturasi.DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView1.Item("Kod", DataGridView1.CurrentCell.RowIndex).Value
            CALDEMEX.FrmVerilenFiyatFarkiFaturasi.DataGridKalemler.Item("Vergi_Orani", CALDEMEX.FrmVerilenFiyatFarkiFaturasi.DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView1.Item("Oran", DataGridView1.CurrentCell.RowIndex).Value
        End If
        If TextBox1.Text = "Verilen Vade Farkı Faturası" Then
            CALDEMEX.FrmVerilenVadeFarkiFaturasi.DataGridKalemler.Item("ReasonCode", CALDEMEX.FrmVerilenVadeFarkiFaturasi.DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView1.Item("Kod", DataGridView1.CurrentCell.RowIndex).Value
            CALDEMEX.FrmVerilenVadeFarkiFaturasi.DataGridKalemler.Item("Vergi_Orani", CALDEMEX.FrmVerilenVadeFarkiFaturasi.DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView1.Item("Oran", DataGridView1.CurrentCell.RowIndex).Value
        End If
        If TextBox1.Text = "Verilen Hizmet Faturası" Then
            CALDEMEX.FrmVerilenHizmetFaturasi.DataGridKalemler.Item("ReasonCode", CALDEMEX.FrmVerilenHizmetFaturasi.DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView1.Item("Kod", DataGridView1.CurrentCell.RowIndex).Value
            CALDEMEX.FrmVerilenHizmetFaturasi.DataGridKalemler.Item("Vergi_Orani", CALDEMEX.FrmVerilenHizmetFaturasi.DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView1.Item("Oran", DataGridView1.CurrentCell.RowIndex).Value
        End If
        If TextBox1.Text = "Verilen Iade Faturası" Then
            CALDEMEX.FrmVerilenIadeFaturasi.DataGridKalemler.Item("ReasonCode", CALDEMEX.FrmVerilenIadeFaturasi.DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView1.Item("Kod", DataGridView1.CurrentCell.RowIndex).Value
            CALDEMEX.FrmVerilenIadeFaturasi.DataGridKalemler.Item("Vergi_Orani", CALDEMEX.FrmVerilenIadeFaturasi.DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView1.Item("Oran", DataGridView1.CurrentCell.RowIndex).Value
        End If
        If TextBox1.Text = "Satıs Irsaliyesi" Then
            CALDEMEX.FrmSatisIrsaliyesi.DataGridKalemler.Item("ReasonCode", CALDEMEX.FrmSatisIrsaliyesi.DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView1.Item("Kod", DataGridView1.CurrentCell.RowIndex).Value
            CALDEMEX.FrmSatisIrsaliyesi.DataGridKalemler.Item("Vergi_Orani", CALDEMEX.FrmSatisIrsaliyesi.DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView1.Item("Oran", DataGridView1.CurrentCell.RowIndex).Value
        End If
        If TextBox1.Text = "Verilen Proforma Fatura" Then
            CALDEMEX.FrmVerilenProformaFatura.DataGridKalemler.Item("ReasonCode", CALDEMEX.FrmVerilenProformaFatura.DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView1.Item("Kod", DataGridView1.CurrentCell.RowIndex).Value
            CALDEMEX.FrmVerilenProformaFatura.DataGridKalemler.Item("Vergi_Orani", CALDEMEX.FrmVerilenProformaFatura.DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView1.Item("Oran", DataGridView1.CurrentCell.RowIndex).Value
        End If
        If TextBox1.Text = "Alım Faturası" Then
            CALDEMEX.FrmAlimFaturasi.DataGridKalemler.Item("ReasonCode", CALDEMEX.FrmAlimFaturasi.DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView1.Item("Kod", DataGridView1.CurrentCell.RowIndex).Value
            CALDEMEX.FrmAlimFaturasi.DataGridKalemler.Item("Vergi_Orani", CALDEMEX.FrmAlimFaturasi.DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView1.Item("Oran", DataGridView1.CurrentCell.RowIndex).Value
        End If
        If TextBox1.Text = "Alınan Iade Faturası" Then
            CALDEMEX.FrmAlinanIadeFaturasi.DataGridKalemler.Item("ReasonCode", CALDEMEX.FrmAlinanIadeFaturasi.DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView1.Item("Kod", DataGridView1.CurrentCell.RowIndex).Value
            CALDEMEX.FrmAlinanIadeFaturasi.DataGridKalemler.Item("Vergi_Orani", CALDEMEX.FrmAlinanIadeFaturasi.DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView1.Item("Oran", DataGridView1.CurrentCell.RowIndex).Value
        End If
        If TextBox1.Text = "Alınan Hizmet Faturası" Then
            CALDEMEX.FrmAlinanHizmetFaturasi.DataGridKalemler.Item("ReasonCode", CALDEMEX.FrmAlinanHizmetFaturasi.DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView1.Item("Kod", DataGridView1.CurrentCell.RowIndex).Value
            CALDEMEX.FrmAlinanHizmetFaturasi.DataGridKalemler.Item("Vergi_Orani", CALDEMEX.FrmAlinanHizmetFaturasi.DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView1.Item("Oran", DataGridView1.CurrentCell.RowIndex).Value
        End If
        If TextBox1.Text = "Alınan Proforma Fatura" Then
            ' This branch writes to FormAlinanProformaFatura, the name that form has here.
            CALDEMEX.FormAlinanProformaFatura.DataGridKalemler.Item("ReasonCode", CALDEMEX.FormAlinanProformaFatura.DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView1.Item("Kod", DataGridView1.CurrentCell.RowIndex).Value
            CALDEMEX.FormAlinanProformaFatura.DataGridKalemler.Item("Vergi_Orani", CALDEMEX.FormAlinanProformaFatura.DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView1.Item("Oran", DataGridView1.CurrentCell.RowIndex).Value
        End If
        If TextBox1.Text = "Alınan Fiyat Farkı Faturası" Then
            ' This form and the next one expose their line grid as DataGridkalemler, with a
            ' lowercase k.
            CALDEMEX.FrmAlinanFiyatFarkiFaturasi.DataGridkalemler.Item("ReasonCode", CALDEMEX.FrmAlinanFiyatFarkiFaturasi.DataGridkalemler.CurrentCell.RowIndex).Value = DataGridView1.Item("Kod", DataGridView1.CurrentCell.RowIndex).Value
            CALDEMEX.FrmAlinanFiyatFarkiFaturasi.DataGridkalemler.Item("Vergi_Orani", CALDEMEX.FrmAlinanFiyatFarkiFaturasi.DataGridkalemler.CurrentCell.RowIndex).Value = DataGridView1.Item("Oran", DataGridView1.CurrentCell.RowIndex).Value
        End If
        If TextBox1.Text = "Alınan Vade Farkı Faturası" Then
            CALDEMEX.FrmAlinanVadeFarkiFaturasi.DataGridkalemler.Item("ReasonCode", CALDEMEX.FrmAlinanVadeFarkiFaturasi.DataGridkalemler.CurrentCell.RowIndex).Value = DataGridView1.Item("Kod", DataGridView1.CurrentCell.RowIndex).Value
            CALDEMEX.FrmAlinanVadeFarkiFaturasi.DataGridkalemler.Item("Vergi_Orani", CALDEMEX.FrmAlinanVadeFarkiFaturasi.DataGridkalemler.CurrentCell.RowIndex).Value = DataGridView1.Item("Oran", DataGridView1.CurrentCell.RowIndex).Value
        End If
        ' This runs after the copy, whichever branch ran or if none did. Only code "650" leads to
        ' a prompt, which asks the user to type the withholding rate into the line themselves.
        Select Case DataGridView1.Item("Kod", DataGridView1.CurrentCell.RowIndex).Value
            Case "650"
                MsgBox("Lütfen Tevkifat Oranını Giriniz.", , "Özel Tevkifat Oranı")
        End Select

        ' Closing here ends the pick. Whatever was written into the caller's grid stays there,
        ' because it is not undone.
        Me.Close()
    End Sub

    Private Sub DataGridView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.DoubleClick
        ' The queued call runs from the message loop once this handler has returned, so Gonder and
        ' its Close happen after the grid has finished its own double-click handling.
        BeginInvoke(New MethodInvoker(AddressOf Gonder)) ' after the click: Mono's grid goes on using itself after this event, and the pick disposes the form
    End Sub

    ''' <summary>
    ''' Enter on the grid is the keyboard way to pick a row.
    ''' </summary>
    Private Sub DataGridView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Unlike the double-click path, this call runs Gonder at once, inside the key event.
            Gonder()
        End If
    End Sub
End Class
