' Loads the official info rows for one company code into a grid. On double-click, it copies the
' selected row's code and value into a new top row of the info grid on one invoice form, then
' closes. The load queries TBLRSMBLG using the company code typed on FrmGiris. gonder reads the
' row under the current cell, so the grid must be filled and a cell selected first. TextBox1's
' text decides which invoice form receives the row.
Imports System.Data.SqlClient

Public Class FrmResmiBilgiler
    Private Sub FrmResmiBilgiler_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim data As New DataSet
        Dim src As New BindingSource

        Dim sorgu4 As String
        sorgu4 = "SELECT * FROM TBLRSMBLG WHERE Sirket_Kodu=@SirketKodu"

        Dim komut6 As New SqlCommand(sorgu4, baglanti)
        komut6.Parameters.AddWithValue("@SirketKodu", FrmGiris.txtsubekodu.Text)
        Dim adtr6 As New SqlDataAdapter(komut6)
        adtr6.Fill(data, "resmibilgiler")
        ' The BindingSource sits between the DataTable named "resmibilgiler" and the grid, so the
        ' grid's columns come from the table's columns.
        src.DataSource = data.Tables("resmibilgiler")
        DataGridView1.DataSource = src

        ' Each name here must be a column returned by the query, since Columns(name) gives Nothing
        ' for an unknown name and setting a property on it then throws.
        DataGridView1.Columns("Primary_Key").Visible = False
        DataGridView1.Columns("Sirket_Kodu").Visible = False
        DataGridView1.Columns("Resmi_Bilgi_Kodu").HeaderText = "Resmi Bilgi Kodu"
        DataGridView1.Columns("Resmi_Bilgi_Degeri").HeaderText = "Resmi Bilgi"
        DataGridView1.Columns("Resmi_Bilgi_Kodu").Width = 150
        DataGridView1.Columns("Resmi_Bilgi_Degeri").Width = 450
        DataGridView1.Refresh()
    End Sub

    Public Sub gonder()
        ' With no current cell, CurrentCell.RowIndex below would fail, so the method returns early
        ' and the form stays open.
        If DataGridView1.CurrentCell Is Nothing Then Return
        If TextBox1.Text = "Satıs Faturası" Then
            ' Insert(0, 1) adds one blank row at index 0, and the next two lines fill its Ad and
            ' Degeri cells, so each new pick lands above earlier ones.
            FrmSatisFaturasi.DataGridResmiBilgiler.Rows.Insert(0, 1)
            FrmSatisFaturasi.DataGridResmiBilgiler.Item("Ad", 0).Value = DataGridView1.Item("Resmi_Bilgi_Kodu", DataGridView1.CurrentCell.RowIndex).Value
            FrmSatisFaturasi.DataGridResmiBilgiler.Item("Degeri", 0).Value = DataGridView1.Item("Resmi_Bilgi_Degeri", DataGridView1.CurrentCell.RowIndex).Value
        End If
        If TextBox1.Text = "Verilen Fiyat Farkı Faturası" Then
            FrmVerilenFiyatFarkiFaturasi.DataGridView13.Rows.Insert(0, 1)
            FrmVerilenFiyatFarkiFaturasi.DataGridView13.Item("Ad", 0).Value = DataGridView1.Item("Resmi_Bilgi_Kodu", DataGridView1.CurrentCell.RowIndex).Value
            FrmVerilenFiyatFarkiFaturasi.DataGridView13.Item("Degeri", 0).Value = DataGridView1.Item("Resmi_Bilgi_Degeri", DataGridView1.CurrentCell.RowIndex).Value
        End If
        If TextBox1.Text = "Verilen Vade Farkı Faturası" Then
            FrmVerilenVadeFarkiFaturasi.DataGridView13.Rows.Insert(0, 1)
            FrmVerilenVadeFarkiFaturasi.DataGridView13.Item("Ad", 0).Value = DataGridView1.Item("Resmi_Bilgi_Kodu", DataGridView1.CurrentCell.RowIndex).Value
            FrmVerilenVadeFarkiFaturasi.DataGridView13.Item("Degeri", 0).Value = DataGridView1.Item("Resmi_Bilgi_Degeri", DataGridView1.CurrentCell.RowIndex).Value
        End If
        If TextBox1.Text = "Verilen Hizmet Faturası" Then
            FrmVerilenHizmetFaturasi.DataGridView13.Rows.Insert(0, 1)
            FrmVerilenHizmetFaturasi.DataGridView13.Item("Ad", 0).Value = DataGridView1.Item("Resmi_Bilgi_Kodu", DataGridView1.CurrentCell.RowIndex).Value
            FrmVerilenHizmetFaturasi.DataGridView13.Item("Degeri", 0).Value = DataGridView1.Item("Resmi_Bilgi_Degeri", DataGridView1.CurrentCell.RowIndex).Value
        End If
        If TextBox1.Text = "Verilen Iade Faturası" Then
            FrmVerilenIadeFaturasi.DataGridView13.Rows.Insert(0, 1)
            FrmVerilenIadeFaturasi.DataGridView13.Item("Ad", 0).Value = DataGridView1.Item("Resmi_Bilgi_Kodu", DataGridView1.CurrentCell.RowIndex).Value
            FrmVerilenIadeFaturasi.DataGridView13.Item("Degeri", 0).Value = DataGridView1.Item("Resmi_Bilgi_Degeri", DataGridView1.CurrentCell.RowIndex).Value
        End If
        Me.Close()
    End Sub

    Private Sub DataGridView1_DoubleClick(sender As Object, e As EventArgs) Handles DataGridView1.DoubleClick
        BeginInvoke(New MethodInvoker(AddressOf gonder)) ' after the click: Mono's grid goes on using itself after this event, and the pick disposes the form
    End Sub

End Class
