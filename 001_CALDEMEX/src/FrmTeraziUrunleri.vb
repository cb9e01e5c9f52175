' Lists a company's scale items from the SQL Server stock table in a grid and copies them into the
' PLU_DATA table of a local Access (Jet) database, ready to be sent to a scale. The load handler
' fills the grid, and the send button runs Kaydet, which reads each value back from the grid's
' cells rather than from the database. The grid therefore holds the state both steps share. Kaydet
' expects the column names and the "(n) text" type format that the load query produces. Kaydet
' first empties PLU_DATA, then inserts one row per grid row.
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports System.Data.OleDb
Public Class FrmTeraziUrunleri
    ''' <summary>
    ''' Runs once when the form opens; the grid stays empty until this succeeds, and Kaydet has
    ''' nothing to send without it.
    ''' </summary>
    Private Sub FrmTeraziUrunleri_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim bindingSource1 As New BindingSource
        Dim ds As New DataSet

        ' Only stock rows marked terazi=1 for the current company are read. The sale price is made
        ' VAT-inclusive and rounded to two decimals: with Satis_Fiyati1 = 10 and Kdv_Oran1 = 18 it
        ' gives 10 * (118 * 0.01) = 11.80. PLU_Tipi becomes text whose leading "(1)" or "(2)"
        ' Kaydet later parses back to a number. Any other code gives NULL through the CASE.
        Dim teraziurunleri As String = " SELECT " & vbCr &
        " PLU_No " & vbCr &
        " , CASE PLU_Tipi WHEN 1 THEN '(1) Ağırlıklı' WHEN 2 THEN '(2) Adetli' END as PLU_Tipi " & vbCr &
        " ,CONVERT(DECIMAL(10,2),Satis_Fiyati1*((100+Kdv_Oran1) * 0.01)) as SatisFiyati " & vbCr &
        " ,Stok_Kodu " & vbCr &
        " ,Stok_Adi " & vbCr &
        " ,TBLSTOK.Barkod " & vbCr &
        " ,Risk  " & vbCr &
        " FROM " & vbCr &
        " TBLSTOK " & vbCr &
        " WHERE Sirket_Kodu=@SirketKodu and terazi=1 "
        ' The connection object comes from outside this form. SqlDataAdapter.Fill opens it if it
        ' is closed and returns it to its earlier state afterwards.
        Dim komut As New SqlCommand(teraziurunleri, baglanti)
        ' The company code is taken from the text box on the login form, so that form must still
        ' exist while this one loads.
        komut.Parameters.AddWithValue("@SirketKodu", FrmGiris.txtsubekodu.Text)
        Dim da As New SqlDataAdapter(komut)
        ' The table name "TBLTERAZI" is only a key inside the DataSet, used again on the next
        ' line. It is not a database table.
        da.Fill(ds, "TBLTERAZI")
        bindingSource1.DataSource = ds.Tables("TBLTERAZI")
        DataGridTeraziUrunleri.DataSource = bindingSource1
        ' Columns are looked up by the query's aliases. Renaming an alias in the SELECT leaves
        ' these lookups returning Nothing, and the property access then fails.
        DataGridTeraziUrunleri.Columns("SatisFiyati").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridTeraziUrunleri.Columns("Risk").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ' "N2" formats with the current culture's separators. This only affects display; Kaydet
        ' reads the underlying decimal value.
        DataGridTeraziUrunleri.Columns("SatisFiyati").DefaultCellStyle.Format = "N2"
        DataGridTeraziUrunleri.Columns("PLU_No").HeaderText = "PLU No"
        DataGridTeraziUrunleri.Columns("PLU_Tipi").HeaderText = "PLU Tipi"
        DataGridTeraziUrunleri.Columns("Stok_Kodu").HeaderText = "Stok Kodu"
        DataGridTeraziUrunleri.Columns("Stok_Adi").HeaderText = "Stok Adı"
        DataGridTeraziUrunleri.Columns("Risk").HeaderText = "SonKullanimGunSayisi"
        DataGridTeraziUrunleri.Columns("Stok_Kodu").Width = 100
        DataGridTeraziUrunleri.Columns("Stok_Adi").Width = 400
        DataGridTeraziUrunleri.Refresh()
    End Sub
    ''' <summary>
    ''' Builds the scale's data set. After the user confirms, it deletes every row of PLU_DATA and
    ''' then inserts the grid rows one by one. No transaction wraps the delete and the inserts. An
    ''' exception during the loop therefore leaves only the rows inserted before it, and the success
    ''' message is not shown.
    ''' </summary>
    Sub Kaydet()
        ' MsgBox returns a MsgBoxResult, which is compared here with vbYes. Any other answer
        ' leaves the database untouched.
        Dim secim As Integer = MsgBox("Teraziye Gönderilmek Üzere Kayıtlar Hazırlansın Mı?", MsgBoxStyle.YesNo, "Terazi İşlemleri")
        If secim = vbYes Then
            Dim strtemizle As String = "DELETE FROM PLU_DATA"
            Dim sorgu As String

            ' The Access file is expected next to the executable. The Jet 4.0 OLE DB provider is
            ' available only to 32-bit processes.
            Using baglan As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "\MAINDATA.MDB;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
                Using komut As New OleDbCommand(strtemizle, baglan)
                    baglan.Open()
                    komut.ExecuteNonQuery()
                    baglan.Close()
                End Using
            End Using


            ' The INSERT gives no column list, so the 128 values fill PLU_DATA's columns in table
            ' order. OleDb binds these placeholders by position, not by name. The order of the
            ' Parameters.Add calls below must therefore match the column order exactly, and there
            ' must be exactly 128 of them.
            sorgu = "INSERT INTO PLU_DATA " &
                    "VALUES(@ID000, @ID001, @ID002, @ID003,@ID004,@ID005,@ID006,@ID007, @ID008, @ID009, @ID010,@ID011,@ID012,@ID013, " & vbCr &
                    "@ID014, @ID015, @ID016, @ID017,@ID018,@ID019,@ID020,@ID021, @ID022, @ID023, @ID024,@ID025,@ID026,@ID027,@ID028, @ID029, @ID030, @ID031,@ID032,@ID033,@ID034,@ID035, @ID036, @ID037, @ID038,@ID039,@ID040,@ID041," & vbCr &
                    "@ID042, @ID043, @ID044, @ID045,@ID046,@ID047,@ID048,@ID049, @ID050, @ID051, @ID052,@ID053,@ID054,@ID055,@ID056, @ID057, @ID058, @ID059,@ID060,@ID061,@ID062,@ID063, @ID064, @ID065, @ID066,@ID067,@ID068,@ID069," & vbCr &
                    "@ID070, @ID071, @ID072, @ID073,@ID074,@ID075,@ID076,@ID077, @ID078, @ID079, @ID080,@ID081,@ID082,@ID083,@ID084, @ID085, @ID086, @ID087,@ID088,@ID089,@ID090,@ID091, @ID092, @ID093, @ID094,@ID095,@ID096,@ID097," & vbCr &
                    "@ID098, @ID099, @ID100, @ID101,@ID102,@ID103,@ID104,@ID105, @ID106, @ID107, @ID108,@ID109,@ID110,@ID111,@ID112, @ID113, @ID114, @ID115,@ID116,@ID117,@ID118,@ID119, @ID120, @ID121, @ID122,@ID123,@ID124,@ID125," & vbCr &
                    "@ID126, @ID127)"

            ' One connection stays open for the whole loop, instead of opening a connection per
            ' row.
            Using baglan As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "\MAINDATA.MDB;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
                baglan.Open()
                ' Each grid row becomes one PLU_DATA row. An empty grid inserts nothing but still
                ' shows the success message.
                For c As Integer = 0 To DataGridTeraziUrunleri.Rows.Count - 1
                    ' A new command is built for each row, so its parameter list starts empty each
                    ' time. Reusing one command would need its parameters cleared, or the values
                    ' would be set instead of added.
                    Using komut As New OleDbCommand(sorgu, baglan)
                        ' Most of the 128 values are fixed zeros or empty strings. Only PLU
                        ' number, type, price, name, item code, the Risk value and the date come
                        ' from data.
                        komut.Parameters.Add("@ID000", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID001", OleDbType.Integer).Value = 1
                        ' The PLU number is converted with CInt. A NULL PLU_No in the grid cannot
                        ' be converted and stops the loop at that row.
                        komut.Parameters.Add("@ID002", OleDbType.Integer).Value = CInt(DataGridTeraziUrunleri.Item("PLU_No", c).Value)
                        komut.Parameters.Add("@ID003", OleDbType.VarChar).Value = ""
                        Dim Veri As String = CStr(DataGridTeraziUrunleri.Item("PLU_Tipi", c).Value)

                        ' Splitting "(2) Adetli" on "(" and ")" gives {"", "2", " Adetli"}, so
                        ' element 1 is the type digit. This depends on the CASE text in the load
                        ' query keeping that form.
                        Dim sonuc() As String = Veri.Split(New String() {"(", ")"}, StringSplitOptions.None)
                        Dim pluTipi As Integer = Integer.Parse(sonuc(1))
                        komut.Parameters.Add("@ID004", OleDbType.Integer).Value = pluTipi
                        komut.Parameters.Add("@ID005", OleDbType.Integer).Value = 0
                        ' The price is turned into an integer count of hundredths by multiplying
                        ' the decimal by 100, so 11.80 is sent as 1180 under any culture.
                        komut.Parameters.Add("@ID006", OleDbType.Decimal).Value = CInt(CDec(DataGridTeraziUrunleri.Item("SatisFiyati", c).Value) * 100)
                        komut.Parameters.Add("@ID007", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID008", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID009", OleDbType.Integer).Value = 0
                        ' The name cell's value is passed as it is, so a NULL stock name reaches
                        ' the database as NULL.
                        komut.Parameters.Add("@ID010", OleDbType.VarChar).Value = DataGridTeraziUrunleri.Item("Stok_Adi", c).Value
                        ' The scale's item code is a number: a Barkod that is empty or does not fit
                        ' in an Int32, such as a 13-digit one, is sent as 0 (no item code).
                        Dim barkodNo As Integer
                        Integer.TryParse(DataGridTeraziUrunleri.Item("Barkod", c).Value.ToString, barkodNo)
                        komut.Parameters.Add("@ID011", OleDbType.Integer).Value = barkodNo
                        komut.Parameters.Add("@ID012", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID013", OleDbType.Integer).Value = 0

                        komut.Parameters.Add("@ID014", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID015", OleDbType.Integer).Value = 0
                        ' The Risk column, shown in the grid as SonKullanimGunSayisi, is sent as
                        ' an integer in this position.
                        komut.Parameters.Add("@ID016", OleDbType.Integer).Value = CInt(DataGridTeraziUrunleri.Item("Risk", c).Value)
                        komut.Parameters.Add("@ID017", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID018", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID019", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID020", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID021", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID022", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID023", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID024", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID025", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID026", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID027", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID028", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID029", OleDbType.Integer).Value = 0
                        ' These two text positions are sent as empty strings, not NULL.
                        komut.Parameters.Add("@ID030", OleDbType.VarChar).Value = ""
                        komut.Parameters.Add("@ID031", OleDbType.VarChar).Value = ""

                        komut.Parameters.Add("@ID032", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID033", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID034", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID035", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID036", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID037", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID038", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID039", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID040", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID041", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID042", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID043", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID044", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID045", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID046", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID047", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID048", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID049", OleDbType.VarChar).Value = ""

                        ' This block of twenty positions is all zeros for every row.
                        komut.Parameters.Add("@ID050", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID051", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID052", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID053", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID054", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID055", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID056", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID057", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID058", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID059", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID060", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID061", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID062", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID063", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID064", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID065", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID066", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID067", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID068", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID069", OleDbType.Integer).Value = 0

                        komut.Parameters.Add("@ID070", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID071", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID072", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID073", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID074", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID075", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID076", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID077", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID078", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID079", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID080", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID081", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID082", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID083", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID084", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID085", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID086", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID087", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID088", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID089", OleDbType.Integer).Value = 0

                        komut.Parameters.Add("@ID090", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID091", OleDbType.Integer).Value = 0
                        ' Empty-string and zero positions are mixed here. Each must keep its type
                        ' and position, because the database matches values to columns by order
                        ' only.
                        komut.Parameters.Add("@ID092", OleDbType.VarChar).Value = ""
                        komut.Parameters.Add("@ID093", OleDbType.VarChar).Value = ""
                        komut.Parameters.Add("@ID094", OleDbType.VarChar).Value = ""
                        komut.Parameters.Add("@ID095", OleDbType.VarChar).Value = ""
                        komut.Parameters.Add("@ID096", OleDbType.VarChar).Value = ""
                        komut.Parameters.Add("@ID097", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID098", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID099", OleDbType.VarChar).Value = ""
                        komut.Parameters.Add("@ID100", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID101", OleDbType.VarChar).Value = ""
                        komut.Parameters.Add("@ID102", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID103", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID104", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID105", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID106", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID107", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID108", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID109", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID110", OleDbType.VarChar).Value = ""
                        komut.Parameters.Add("@ID111", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID112", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID113", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID114", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID115", OleDbType.Integer).Value = 0

                        ' Now.Date is today's date with the time set to midnight, so all rows
                        ' inserted in one run carry the same date.
                        komut.Parameters.Add("@ID116", OleDbType.Date).Value = Now.Date
                        komut.Parameters.Add("@ID117", OleDbType.VarChar).Value = ""
                        komut.Parameters.Add("@ID118", OleDbType.VarChar).Value = ""
                        komut.Parameters.Add("@ID119", OleDbType.VarChar).Value = ""

                        komut.Parameters.Add("@ID120", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID121", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID122", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID123", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID124", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID125", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID126", OleDbType.Integer).Value = 0
                        komut.Parameters.Add("@ID127", OleDbType.Integer).Value = 0

                        ' Runs one INSERT per row. A failure here, for example a type that does
                        ' not fit the target column, throws out of Kaydet, and the rows already
                        ' inserted stay in the table.
                        komut.ExecuteNonQuery()
                    End Using
                Next

                ' The Using block would also close the connection when it is disposed; the
                ' explicit Close only makes the point where the connection ends visible.
                baglan.Close()
            End Using
            ' Reached only after every row has been inserted without an exception.
            MsgBox("Ürünler Başarıyla Hazırlandı", MsgBoxStyle.OkOnly, "Terazi Ürünleri")
        Else
            ' Taken when the user answers No; nothing is deleted or written.
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Every send goes through the confirmation prompt in Kaydet before any data is changed.
    ''' </summary>
    Private Sub BtnTeraziyeGonder_Click(sender As Object, e As EventArgs) Handles BtnTeraziyeGonder.Click
        Kaydet()
    End Sub

    ''' <summary>
    ''' Closes the form without writing anything to the Access database.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Me.Close()
    End Sub
End Class
