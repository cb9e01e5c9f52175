' Acts as the shared back end of the forms. It holds one SqlConnection plus company, serial-port
' and exchange-rate state in module fields, and it offers helpers that run SQL on that connection.
' Results come back through a ByRef argument or a filled DataTable. Baglanti_Ac must open the
' connection, and sirketkodu must be set first, because most lookups filter on it. A second group
' calls an e-invoice REST service through one shared RestClient; Token_Al must run before them,
' because it creates that client and fills the sender alias, developer code and bearer token they
' send. The module also spells amounts in Turkish words and builds document numbers from series
' tables.
Imports System.IO
Imports Ionic.Zip
Imports RestSharp
Imports System.Web.Script.Serialization
Imports System.Text
Imports System.Data.SqlClient
Imports System.Net
Imports System.Reflection
Imports System.Linq
Imports System.Globalization
Imports System.Xml.Linq
''' <summary>
''' Members of a VB module are shared and visible from every form without qualification, so each
''' field below is one process-wide value that any caller can overwrite.
''' </summary>
Module Module1

    ' The VB6 names some forms still use.
    Public Const vbMsgBoxHelpButton As MsgBoxStyle = MsgBoxStyle.MsgBoxHelp, vbHelp As MsgBoxStyle = MsgBoxStyle.MsgBoxHelp
    Public Const vbKeyF10 As Keys = Keys.F10

    ''' <summary>
    ''' Replaced by EFaturaNo_Olustur with the Primary_Key of the TBLEFATSERI row it used; keeps its
    ''' old value when no series row matches.
    ''' </summary>
    Public efseriid As Integer = -2
    ''' <summary>
    ''' Replaced by EarsivNo_Olustur with the Primary_Key of the TBLEARSSERI row it used; keeps its
    ''' old value when no series row matches.
    ''' </summary>
    Public easeriid As Integer = -3
    Public Yetki_Okc As Boolean = False

    ''' <summary>
    ''' Used by Token_Al and Mim_GetToken, which pass the values stored in TBLEFAT through its
    ''' DecryptString128Bit method before sending them to the service.
    ''' </summary>
    Dim sifre As New Class1
    ''' <summary>
    ''' Filled by Getir; if the rate feed cannot be read, all three are replaced with zero rates.
    ''' </summary>
    Public Property USD As Döviz
    Public Property EUR As Döviz
    Public Property GBP As Döviz
    ''' <summary>
    ''' Holds the buying and selling rate of one currency, parsed from the BanknoteBuying and
    ''' BanknoteSelling elements of the rate feed.
    ''' </summary>
    Class Döviz

        Property Alış As Decimal
        Property Satış As Decimal
    End Class

    ''' <summary>
    ''' Company details that SirketBilgileriGetir loads from the TBLSRKT row of the current
    ''' sirketkodu; they stay at their previous values when that row is missing or the query fails.
    ''' </summary>
    Public Adres As String
    Public Il As String
    Public Ulke As String
    Public Ilce As String
    Public Fax As String
    Public E_Posta As String
    Public Sirket_Adi As String
    Public Telefon As String
    Public VergiNo As String
    Public VergiDairesi As String
    Public WebSite As String
    Public PostaKodu As String

    ''' <summary>
    ''' Company code that SirketBilgileriGetir, Mim_GelenTransfer and most DataTable getters filter
    ''' on; the If(..., "") guards send Nothing to SQL as an empty string.
    ''' </summary>
    Public sirketkodu As String
    Public datasource As String
    Public initialcatalog As String
    Public userid As String
    Public password As String

    ''' <summary>
    ''' The single connection used by every helper here. It is created unopened; Baglanti_Ac sets
    ''' its string and opens it. MultipleActiveResultSets in that string lets one reader stay open
    ''' while another command runs on the same connection.
    ''' </summary>
    Public baglanti As New SqlClient.SqlConnection


    ''' <summary>
    ''' Reads the company row for sirketkodu into the module's address fields. Ulke is not read from
    ''' the row and is always set to Türkiye. A query that finds no row shows a message. Any
    ''' exception is caught and discarded, so a failed query leaves the fields untouched with no
    ''' message at all.
    ''' </summary>
    Function SirketBilgileriGetir()
        Try

            Dim Command As String
            Command = "SELECT * FROM TBLSRKT WHERE Sirket_Kodu=@sirketkodu"
            Dim cmd1ssk As New SqlClient.SqlCommand(Command, baglanti)
            cmd1ssk.Connection = baglanti
            cmd1ssk.CommandText = Command
            cmd1ssk.Parameters.AddWithValue("@sirketkodu", If(sirketkodu, ""))
            cmd1ssk.ExecuteNonQuery()
            Dim dr1ssk As SqlDataReader = cmd1ssk.ExecuteReader()
            If dr1ssk.Read Then
                Adres = dr1ssk.Item("Adres").ToString()
                Il = dr1ssk.Item("Il").ToString()
                Ulke = "Türkiye"
                Ilce = dr1ssk.Item("Ilce").ToString()
                Fax = dr1ssk.Item("Fax").ToString()
                E_Posta = dr1ssk.Item("E_Posta").ToString()
                Sirket_Adi = dr1ssk.Item("Sirket_Adi").ToString()
                Telefon = dr1ssk.Item("Telefon").ToString()
                VergiNo = dr1ssk.Item("Vergi_D_No").ToString()
                VergiDairesi = dr1ssk.Item("Vergi_Dairesi").ToString()
                WebSite = dr1ssk.Item("WebSite").ToString()
                PostaKodu = dr1ssk.Item("Posta_Kodu").ToString()

            Else
                MsgBox("Sirket Bilgilerinize Ulaşılamadı,Lütfen Kontrol Ediniz")
            End If
            ' The reader is released here only on the normal path; an exception thrown above jumps
            ' to the Catch before this line.
            dr1ssk.Close()

        Catch ex As Exception

        End Try

    End Function

    ''' <summary>
    ''' Builds a connection string from the arguments and opens baglanti. A data source containing
    ''' LocalDB attaches a database file named after initialcatalog, from the vt folder under
    ''' |DataDirectory|, with Windows authentication. Any other source uses a named catalog with a
    ''' SQL login. Nothing here catches, so a failed Open reaches the caller.
    ''' </summary>
    Function Baglanti_Ac(ByVal datasource As String, ByVal initialcatalog As String, ByVal userid As String, ByVal password As String)
        datasource = datasource
        initialcatalog = initialcatalog
        userid = userid
        password = password
        ' String.Contains compares case-sensitively, so a source written as localdb takes the
        ' SQL-login branch.
        If datasource.Contains("LocalDB") Then
            baglanti.ConnectionString = "Data Source='" & datasource & "';AttachDbFilename='|DataDirectory|\vt\" & initialcatalog & ".mdf';Integrated Security=True;MultipleActiveResultSets=True"
        Else
            ' Single quotes in the user id and password are doubled because both values sit inside
            ' single-quoted connection-string values; for example, a password it's is written as
            ' 'it''s'.
            baglanti.ConnectionString = "Data Source='" & datasource & "';Initial Catalog='" & initialcatalog & "';Persist Security Info=True;MultipleActiveResultSets=True;User ID='" & Replace(userid, "'", "''") & "';Password='" & Replace(password, "'", "''") & "'"

        End If
        baglanti.Open()
    End Function
    ''' <summary>
    ''' After this, the helpers that call ExecuteReader directly need Baglanti_Ac again. The
    ''' DataTable getters still work, because SqlDataAdapter.Fill opens a closed connection itself
    ''' and closes it afterwards.
    ''' </summary>
    Function Baglanti_Kapat()

        baglanti.Close()
    End Function
    ''' <summary>
    ''' Runs sql_str and copies the alan_adi1 column of the first row into sonuc1, or 0 when there
    ''' is no row. bossa is reset to 0 on entry, so the caller's default is never used. The column
    ''' goes through ToString and an implicit conversion to Integer, so a NULL or non-numeric value
    ''' throws; every exception is swallowed, leaving sonuc1 at the value the caller passed. Like
    ''' the helpers below, it returns its result only through the ByRef argument.
    ''' </summary>
    Function anadeger_al(ByVal sql_str As String, ByVal alan_adi1 As String, ByVal bossa As Integer, ByRef sonuc1 As Integer)
        bossa = 0
        Try
            Dim cmd1 As New SqlClient.SqlCommand(sql_str, baglanti)
            cmd1.Connection = baglanti
            cmd1.CommandText = sql_str
            cmd1.ExecuteNonQuery()
            Using dr1 As SqlDataReader = cmd1.ExecuteReader()
            If dr1.Read Then
                sonuc1 = dr1.Item(alan_adi1).ToString()
            Else
                sonuc1 = bossa
            End If
            End Using
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Same pattern with two columns of the first row: alan_adi1 goes into birimpuan as an Integer
    ''' and alan_adi2 into puandeger as a Double, and both become 0 when there is no row. If the
    ''' second conversion fails after the first succeeded, birimpuan is already updated and
    ''' puandeger is not.
    ''' </summary>
    Function puandeger_al(ByVal sql_str As String, ByVal alan_adi1 As String, ByVal alan_adi2 As String, ByVal bossa As Integer, ByRef birimpuan As Integer, ByRef puandeger As Double)
        bossa = 0
        Try
            Dim cmd1 As New SqlClient.SqlCommand(sql_str, baglanti)
            cmd1.Connection = baglanti
            cmd1.CommandText = sql_str
            cmd1.ExecuteNonQuery()
            Using dr1 As SqlDataReader = cmd1.ExecuteReader()
            If dr1.Read Then
                birimpuan = dr1.Item(alan_adi1).ToString()
                puandeger = dr1.Item(alan_adi2).ToString()
            Else
                birimpuan = bossa
                puandeger = bossa
            End If
            End Using

        Catch ex As Exception

        End Try

    End Function

    ''' <summary>
    ''' Reads one column of the first row as an Integer into ftno. The fallback is an empty string,
    ''' and assigning it to an Integer throws, which the Catch swallows, so with no row ftno keeps
    ''' the caller's value.
    ''' </summary>
    Function FT_NO_al(ByVal sql_str As String, ByVal alan_adi1 As String, ByVal bossa As String, ByRef ftno As Integer)
        bossa = ""
        Try
            Dim cmd1 As New SqlClient.SqlCommand(sql_str, baglanti)
            cmd1.Connection = baglanti
            cmd1.CommandText = sql_str
            cmd1.ExecuteNonQuery()
            Using dr1 As SqlDataReader = cmd1.ExecuteReader()
            If dr1.Read Then
                ftno = dr1.Item(alan_adi1).ToString()
            Else
                ftno = bossa
            End If
            End Using
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Text variant: returns the first row's column as a string, or an empty string when there is
    ''' no row. The empty string comes back whatever bossa the caller passes, because bossa is reset
    ''' on entry. A NULL becomes an empty string through ToString. Errors such as a bad column name
    ''' or failed SQL are swallowed and leave sonuc1 unchanged.
    ''' </summary>
    Function strdeger_al(ByVal sql_str As String, ByVal alan_adi1 As String, ByVal bossa As String, ByRef sonuc1 As String)
        bossa = ""
        Try
            Dim cmd1 As New SqlClient.SqlCommand(sql_str, baglanti)
            cmd1.Connection = baglanti
            cmd1.CommandText = sql_str
            cmd1.ExecuteNonQuery()
            Using dr1 As SqlDataReader = cmd1.ExecuteReader()
            If dr1.Read Then
                sonuc1 = dr1.Item(alan_adi1).ToString()
            Else
                sonuc1 = bossa
            End If
            End Using
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Double variant with an optional transaction. While a local transaction is pending on
    ''' baglanti, SqlClient refuses to run a command not enlisted in it, so callers inside a
    ''' transaction must pass tran. No row gives 0; a NULL or non-numeric column fails the
    ''' conversion and leaves sonucdbl unchanged.
    ''' </summary>
    Function dbldeger_al(ByVal sql_str As String, ByVal alan_adi1 As String, ByVal bossa As Double, ByRef sonucdbl As Double, Optional tran As SqlClient.SqlTransaction = Nothing)
        bossa = 0.0
        Try
            Dim cmd1 As New SqlClient.SqlCommand(sql_str, baglanti, tran)
            cmd1.Connection = baglanti
            cmd1.CommandText = sql_str
            cmd1.ExecuteNonQuery()
            Using dr1 As SqlDataReader = cmd1.ExecuteReader()
            If dr1.Read Then
                sonucdbl = dr1.Item(alan_adi1).ToString()
            Else
                sonucdbl = bossa
            End If
            End Using
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Date variant: the column text is converted back to Date under the current culture, and with
    ''' no row sonucdbl receives the fixed sentinel set on the next line rather than the caller's
    ''' bossa.
    ''' </summary>
    Function datedeger_al(ByVal sql_str As String, ByVal alan_adi1 As String, ByVal bossa As Date, ByRef sonucdbl As Date)
        bossa = CDate("9999-12-31")
        Try
            Dim cmd1 As New SqlClient.SqlCommand(sql_str, baglanti)
            cmd1.Connection = baglanti
            cmd1.CommandText = sql_str
            cmd1.ExecuteNonQuery()
            Using dr1 As SqlDataReader = cmd1.ExecuteReader()
            If dr1.Read Then
                sonucdbl = dr1.Item(alan_adi1).ToString()
            Else
                sonucdbl = bossa
            End If
            End Using
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Writes into a Long but converts through CInt, so the column value must fit in an Integer. A
    ''' larger value fails the CInt and, like other errors, leaves sonuc1 unchanged; no row gives 0.
    ''' </summary>
    Function LNGdeger_al(ByVal sql_str As String, ByVal alan_adi1 As String, ByVal bossa As Integer, ByRef sonuc1 As Long)
        bossa = 0
        Try
            Dim cmd1 As New SqlClient.SqlCommand(sql_str, baglanti)
            cmd1.Connection = baglanti
            cmd1.CommandText = sql_str
            cmd1.ExecuteNonQuery()
            Using dr1 As SqlDataReader = cmd1.ExecuteReader()
            If dr1.Read Then
                sonuc1 = CInt(dr1.Item(alan_adi1).ToString())
            Else
                sonuc1 = bossa
            End If
            End Using
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Computes, without storing it, the next document number for one module and company from its
    ''' TBLNO row. Seri and Ayrac are returned as they are, and the counters Kod1 and Kod2 are
    ''' advanced as shown below. The new values reach the table only when the caller passes them to
    ''' Numara_Kaydet, so two calls without a save in between return the same number.
    ''' </summary>
    Function Numara_Getir(ByVal Modul As String, ByVal Sirket_Kodu As String, ByRef seriref As String, ByRef kod1ref As String, ByRef ayracref As String, ByRef kod2ref As String)
        Dim seri As String
        Dim kod1 As Long
        Dim ayrac As String
        Dim kod2 As Long
        Dim Kod2_Basamak_Sayisi As Integer
        Try
            Using cmd1 As New SqlClient.SqlCommand("SELECT Seri, Kod1, Ayrac, Kod2, Kod2_Basamak_Sayisi FROM TBLNO WHERE Modul=@Modul AND Sirket_Kodu=@Sirket_Kodu", baglanti)
                cmd1.Parameters.AddWithValue("@Modul", If(Modul, ""))
                cmd1.Parameters.AddWithValue("@Sirket_Kodu", If(Sirket_Kodu, ""))
                Using dr1 As SqlDataReader = cmd1.ExecuteReader()
                    If dr1.Read Then
                        seri = dr1.Item("Seri").ToString()
                        ayrac = dr1.Item("Ayrac").ToString()
                        kod1 = CInt(dr1.Item("Kod1").ToString())
                        kod2 = CInt(dr1.Item("Kod2").ToString())
                        Kod2_Basamak_Sayisi = dr1.Item("Kod2_Basamak_Sayisi").ToString()
                    Else
                        seri = ""
                        ayrac = ""
                    End If
                End Using
            End Using
        Catch ex As Exception
        End Try
        ' Kod2 is advanced first, and its digit count then decides whether it still fits in
        ' Kod2_Basamak_Sayisi digits. With 3 digits, Kod2 41 becomes 42, padded to
        ' Kod2_Basamak_Sayisi - 1 = 2 characters, giving 42. Kod2 999 becomes 1000, four digits,
        ' so Kod2 restarts at 1 (padded to 01) and Kod1 rises by one.
        Dim Yeni_Kod2 As String = kod2 + 1
        Dim Yeni_Kod1 As Long
        If Len(Yeni_Kod2) > Kod2_Basamak_Sayisi Then
            Yeni_Kod2 = 1
            Yeni_Kod1 = kod1 + 1
            Yeni_Kod2 = Yeni_Kod2
            Yeni_Kod2 = Yeni_Kod2.PadLeft(Kod2_Basamak_Sayisi - 1, "0")
        Else
            Yeni_Kod1 = kod1

            Yeni_Kod2 = kod2 + 1
            Yeni_Kod2 = Yeni_Kod2
            Yeni_Kod2 = Yeni_Kod2.PadLeft(Kod2_Basamak_Sayisi - 1, "0")
        End If

        ' Results leave only through these ByRef strings; kod1ref receives the new Kod1 converted
        ' to text.
        seriref = seri
        kod1ref = Yeni_Kod1
        ayracref = ayrac
        kod2ref = Yeni_Kod2
    End Function
    ''' <summary>
    ''' Writes the parts of a number back to the TBLNO row matched by Modul and Sirket_Kodu,
    ''' normally the values Numara_Getir returned. Kod1 and Kod2 are sent as text of the Long
    ''' values, so any zero padding is dropped and the column holds the plain counter that
    ''' Numara_Getir adds 1 to next time. There is no Try: a failing update reaches the caller,
    ''' while an unmatched key updates nothing without error.
    ''' </summary>
    Function Numara_Kaydet(ByVal Seri As String, ByVal Kod1 As Long, ByVal Ayrac As String, ByVal Kod2 As Long, ByVal Modul As String, ByVal sirket_kodu As String)
        Dim command As String = "UPDATE [TBLNO] " & _
                            " SET [Seri] = @Seri" & _
                                 ",[Kod1] = @Kod1" & _
                                 ",[Ayrac] = @Ayrac" & _
                                 ",[Kod2] = @Kod2 WHERE [Modul] = @Modul AND [Sirket_Kodu] = @Sirket_Kodu"
        Dim cmd1 As New SqlClient.SqlCommand(command, baglanti)
        cmd1.Connection = baglanti
        cmd1.CommandText = command
        cmd1.Parameters.AddWithValue("@Seri", If(Seri, ""))
        cmd1.Parameters.AddWithValue("@Kod1", CStr(Kod1))
        cmd1.Parameters.AddWithValue("@Ayrac", If(Ayrac, ""))
        cmd1.Parameters.AddWithValue("@Kod2", CStr(Kod2))
        cmd1.Parameters.AddWithValue("@Modul", If(Modul, ""))
        cmd1.Parameters.AddWithValue("@Sirket_Kodu", If(sirket_kodu, ""))
        cmd1.ExecuteNonQuery()
    End Function

    ''' <summary>
    ''' Runs a statement on the shared connection and discards any exception, so the caller cannot
    ''' tell whether it took effect; HSorgu_Calistir below behaves the same way.
    ''' </summary>
    Function AnaSorgu_Calistir(ByVal sql_str As String)
        Try
            Dim cmd As New SqlClient.SqlCommand(sql_str, baglanti)
            cmd.Connection = baglanti
            cmd.CommandText = sql_str
            cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Has no catch, so SQL errors reach the caller. Pass tran whenever the connection has an open
    ''' transaction, because the command must be enlisted in it to run at all.
    ''' </summary>
    Function Sorgu_Calistir(ByVal sql_str As String, Optional tran As SqlClient.SqlTransaction = Nothing)
        Dim cmd As New SqlClient.SqlCommand(sql_str, baglanti, tran)
        cmd.Connection = baglanti
        cmd.CommandText = sql_str
        cmd.ExecuteNonQuery()
    End Function

    Function HSorgu_Calistir(ByVal sql_str As String)
        Try
            Dim cmd As New SqlClient.SqlCommand(sql_str, baglanti)
            cmd.Connection = baglanti
            cmd.CommandText = sql_str
            cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Answers a permission check from the rows already loaded into FrmGiris.DataGridView2, not
    ''' from the database. Kod is compared with both sides trimmed. When several rows match, the
    ''' last one wins, and when none matches Sonuc keeps the caller's value.
    ''' </summary>
    Function Yetki_Sorgula(ByVal Kod As String, ByRef Sonuc As Boolean)

        For Each Satirlar As DataGridViewRow In FrmGiris.DataGridView2.Rows
            If Trim(Satirlar.Cells("Kod").Value) = Trim(Kod) Then
                Sonuc = Satirlar.Cells("Onay").Value
            End If
        Next
    End Function

    ''' <summary>
    ''' Looks up Kod in the rows of FrmGiris.DataGridView4 and decodes that row's Kod_C cell as
    ''' UTF-8 text; the cell must hold a byte array for GetString to accept it.
    ''' </summary>
    Function LisansBilgileri_Sorgula(ByVal Kod As String, ByRef Sonuc As String)

        For Each Satirlar As DataGridViewRow In FrmGiris.DataGridView4.Rows
            If Trim(Satirlar.Cells("Kod").Value) = Trim(Kod) Then
                Sonuc = System.Text.Encoding.UTF8.GetString(Satirlar.Cells("Kod_C").Value)
            Else
                Sonuc = ""
            End If
        Next
    End Function
    ''' <summary>
    ''' Working fields of SayıyıYazıyaCevir: virguloncesi is the whole-lira part, virgulsonrasi
    ''' holds the two kuruş digits and sayi1 holds the digit being spelled. Because they are module
    ''' fields, two conversions running at once would overwrite each other's values.
    ''' </summary>
    Dim virguloncesi As Long
    Dim virgulsonrasi As Integer
    Dim sayi1 As Long
    Dim b As String

    ''' <summary>
    ''' One text piece per decimal place, from hundred-billions down to the kuruş units. Each Select
    ''' Case below fills one piece, and the final line joins them highest place first.
    ''' </summary>
    Dim onlarkurus As String
    Dim birlerkurus As String
    Dim yuzlermilyar As String
    Dim onlarmilyar As String
    Dim birlermilyar As String
    Dim yuzlermilyon As String
    Dim onlarmilyon As String
    Dim birlermilyon As String
    Dim yuzlerbinler As String
    Dim onlarbinler As String
    Dim birlerbinler As String
    Dim yuzleryuzler As String
    Dim onlaryuzler As String
    Dim birleryuzler As String

    ''' <summary>
    ''' Writes an amount in upper-case Turkish words without spaces: the lira part followed by TL,
    ''' then the kuruş part followed by KR. Each place of the whole part is isolated by integer
    ''' division by its power of ten and taking the last digit, then mapped to its word. The group
    ''' words BIN, MILYON and MILYAR are attached at the units place of each group. For example,
    ''' 1234 lira and 50 kuruş gives BINIKIYUZOTUZDORTTL ELLIKR.
    ''' </summary>
    Sub SayıyıYazıyaCevir(ByVal sayi As String, ByRef Yaziyla As String)



        ' FormatNumber uses the current culture and two decimals. Removing the dots and then
        ' splitting off the last three characters assumes a dot group separator and a
        ' one-character decimal separator, as in Turkish. For example, 1234,5 becomes 1.234,50 and
        ' then 1234,50, giving 1234 before the separator and 50 after it.
        sayi = FormatNumber(sayi, 2)
        sayi = sayi.Replace(".", "")
        virguloncesi = CLng(Mid(sayi, 1, Len(sayi) - 3))
        virgulsonrasi = Microsoft.VisualBasic.Right(sayi, 2)

        ' Tens digit of the kuruş: 50 \ 10 = 5 selects ELLI.
        sayi1 = virgulsonrasi \ 10

        Select Case sayi1
            Case 1
                onlarkurus = "ON"
            Case 2
                onlarkurus = "YIRMI"
            Case 3
                onlarkurus = "OTUZ"
            Case 4
                onlarkurus = "KIRK"
            Case 5
                onlarkurus = "ELLI"
            Case 6
                onlarkurus = "ALTMIS"
            Case 7
                onlarkurus = "YETMIS"
            Case 8
                onlarkurus = "SEKSEN"
            Case 9
                onlarkurus = "DOKSAN"
            Case 0
                onlarkurus = ""
        End Select
        ' The formatting is repeated so that the units digit of the kuruş can be taken from the
        ' last character; if any step fails, that digit is treated as zero.
        Try

            sayi = FormatNumber(sayi, 2)
            sayi = sayi.Replace(".", "")
            virguloncesi = CLng(Mid(sayi, 1, Len(sayi) - 3))
            virgulsonrasi = Microsoft.VisualBasic.Right(sayi, 2)

            ' For 50 kuruş the units digit is 0, which leaves birlerkurus empty, so the kuruş part
            ' reads ELLIKR.
            sayi1 = CInt(Microsoft.VisualBasic.Right(virgulsonrasi, 1))
        Catch ex As Exception
            sayi1 = 0
        End Try
        Select Case sayi1
            Case 1
                birlerkurus = "BIR"
            Case 2
                birlerkurus = "IKI"
            Case 3
                birlerkurus = "UC"
            Case 4
                birlerkurus = "DORT"
            Case 5
                birlerkurus = "BES"
            Case 6
                birlerkurus = "ALTI"
            Case 7
                birlerkurus = "YEDI"
            Case 8
                birlerkurus = "SEKIZ"
            Case 9
                birlerkurus = "DOKUZ"
            Case 0
                birlerkurus = ""

        End Select

        ' For the hundred-billions place the quotient is used directly, without taking its last
        ' digit, so only whole parts below 10^12 fall into the digit cases.
        sayi1 = virguloncesi \ 100000000000

        Select Case sayi1
            Case 1
                yuzlermilyar = "YUZ"
            Case 2
                yuzlermilyar = "IKIYUZ"
            Case 3
                yuzlermilyar = "UCYUZ"
            Case 4
                yuzlermilyar = "DORTYUZ"
            Case 5
                yuzlermilyar = "BESYUZ"
            Case 6
                yuzlermilyar = "ALTIYUZ"
            Case 7
                yuzlermilyar = "YEDIYUZ"
            Case 8
                yuzlermilyar = "SEKIZYUZ"
            Case 9
                yuzlermilyar = "DOKUZYUZ"
            Case 0
                yuzlermilyar = ""
        End Select

        ' From here on, each place takes the last digit of its quotient with Right. For example,
        ' 45,000,000,000 \ 10^10 = 4, which gives KIRK.
        sayi1 = virguloncesi \ 10000000000
        sayi1 = Microsoft.VisualBasic.Right(sayi1, 1)
        Select Case sayi1
            Case 1
                onlarmilyar = "ON"
            Case 2
                onlarmilyar = "YIRMI"
            Case 3
                onlarmilyar = "OTUZ"
            Case 4
                onlarmilyar = "KIRK"
            Case 5
                onlarmilyar = "ELLI"
            Case 6
                onlarmilyar = "ALTMIS"
            Case 7
                onlarmilyar = "YETMIS"
            Case 8
                onlarmilyar = "SEKSEN"
            Case 9
                onlarmilyar = "DOKSAN"
            Case 0
                onlarmilyar = ""
        End Select

        ' At the units place of a group, the group word is joined to the digit word. When this
        ' digit is zero, MILYAR still appears if any of the billions group's three places is set,
        ' so 20,000,000,000 yields YIRMI followed by MILYAR.
        sayi1 = virguloncesi \ 1000000000
        sayi1 = Microsoft.VisualBasic.Right(sayi1, 1)
        Select Case sayi1
            Case 1
                birlermilyar = "BIRMILYAR"
            Case 2
                birlermilyar = "IKIMILYAR"
            Case 3
                birlermilyar = "UCMILYAR"
            Case 4
                birlermilyar = "DORTMILYAR"
            Case 5
                birlermilyar = "BESMILYAR"
            Case 6
                birlermilyar = "ALTIMILYAR"
            Case 7
                birlermilyar = "YEDIMILYAR"
            Case 8
                birlermilyar = "SEKIZMILYAR"
            Case 9
                birlermilyar = "DOKUZMILYAR"
            Case 0
                If (virguloncesi \ 1000000000) Mod 1000 > 0 Then
                    birlermilyar = "MILYAR"
                Else
                    birlermilyar = ""
                End If
        End Select

        sayi1 = virguloncesi \ 100000000
        sayi1 = Microsoft.VisualBasic.Right(sayi1, 1)
        Select Case sayi1
            Case 1
                yuzlermilyon = "YUZ"
            Case 2
                yuzlermilyon = "IKIYUZ"
            Case 3
                yuzlermilyon = "UCYUZ"
            Case 4
                yuzlermilyon = "DORTYUZ"
            Case 5
                yuzlermilyon = "BESYUZ"
            Case 6
                yuzlermilyon = "ALTIYUZ"
            Case 7
                yuzlermilyon = "YEDIYUZ"
            Case 8
                yuzlermilyon = "SEKIZYUZ"
            Case 9
                yuzlermilyon = "DOKUZYUZ"
            Case 0
                yuzlermilyon = ""
        End Select

        sayi1 = virguloncesi \ 10000000
        sayi1 = Microsoft.VisualBasic.Right(sayi1, 1)
        Select Case sayi1
            Case 1
                onlarmilyon = "ON"
            Case 2
                onlarmilyon = "YIRMI"
            Case 3
                onlarmilyon = "OTUZ"
            Case 4
                onlarmilyon = "KIRK"
            Case 5
                onlarmilyon = "ELLI"
            Case 6
                onlarmilyon = "ALTMIS"
            Case 7
                onlarmilyon = "YETMIS"
            Case 8
                onlarmilyon = "SEKSEN"
            Case 9
                onlarmilyon = "DOKSAN"
            Case 0
                onlarmilyon = ""
        End Select

        ' The millions group follows the same rule: 300,000,000 yields UCYUZ from the hundreds
        ' place, then MILYON here with a zero units digit.
        sayi1 = virguloncesi \ 1000000
        sayi1 = Microsoft.VisualBasic.Right(sayi1, 1)
        Select Case sayi1
            Case 1
                birlermilyon = "BIRMILYON"
            Case 2
                birlermilyon = "IKIMILYON"
            Case 3
                birlermilyon = "UCMILYON"
            Case 4
                birlermilyon = "DORTMILYON"
            Case 5
                birlermilyon = "BESMILYON"
            Case 6
                birlermilyon = "ALTIMILYON"
            Case 7
                birlermilyon = "YEDIMILYON"
            Case 8
                birlermilyon = "SEKIZMILYON"
            Case 9
                birlermilyon = "DOKUZMILYON"
            Case 0
                If (virguloncesi \ 1000000) Mod 1000 > 0 Then
                    birlermilyon = "MILYON"
                Else
                    birlermilyon = ""
                End If
        End Select

        sayi1 = virguloncesi \ 100000
        sayi1 = Microsoft.VisualBasic.Right(sayi1, 1)
        Select Case sayi1
            Case 1
                yuzlerbinler = "YUZ"
            Case 2
                yuzlerbinler = "IKIYUZ"
            Case 3
                yuzlerbinler = "UCYUZ"
            Case 4
                yuzlerbinler = "DORTYUZ"
            Case 5
                yuzlerbinler = "BESYUZ"
            Case 6
                yuzlerbinler = "ALTIYUZ"
            Case 7
                yuzlerbinler = "YEDIYUZ"
            Case 8
                yuzlerbinler = "SEKIZYUZ"
            Case 9
                yuzlerbinler = "DOKUZYUZ"
            Case 0
                yuzlerbinler = ""
        End Select

        sayi1 = virguloncesi \ 10000
        sayi1 = Microsoft.VisualBasic.Right(sayi1, 1)
        Select Case sayi1
            Case 1
                onlarbinler = "ON"
            Case 2
                onlarbinler = "YIRMI"
            Case 3
                onlarbinler = "OTUZ"
            Case 4
                onlarbinler = "KIRK"
            Case 5
                onlarbinler = "ELLI"
            Case 6
                onlarbinler = "ALTMIS"
            Case 7
                onlarbinler = "YETMIS"
            Case 8
                onlarbinler = "SEKSEN"
            Case 9
                onlarbinler = "DOKSAN"
            Case 0
                onlarbinler = ""
        End Select

        sayi1 = virguloncesi \ 1000
        sayi1 = Microsoft.VisualBasic.Right(sayi1, 1)
        Select Case sayi1
            Case 1
                ' A 1 in the thousands place of a four-digit whole part is written as BIN alone,
                ' so 1500 gives BINBESYUZ. Longer whole parts keep BIRBIN, so 21000 gives
                ' YIRMIBIRBIN.
                If Not Len(Trim(virguloncesi)) = 4 Then
                    birlerbinler = "BIRBIN"
                Else
                    birlerbinler = "BIN"
                End If
            Case 2
                birlerbinler = "IKIBIN"
            Case 3
                birlerbinler = "UCBIN"
            Case 4
                birlerbinler = "DORTBIN"
            Case 5
                birlerbinler = "BESBIN"
            Case 6
                birlerbinler = "ALTIBIN"
            Case 7
                birlerbinler = "YEDIBIN"
            Case 8
                birlerbinler = "SEKIZBIN"
            Case 9
                birlerbinler = "DOKUZBIN"
            Case 0
                ' A zero thousands digit still writes BIN when a higher place of the thousands
                ' group is set. Example:
                ' 20000 gives YIRMI from the ten-thousands place followed by BIN.
                If (virguloncesi \ 1000) Mod 1000 > 0 Then
                    birlerbinler = "BIN"
                Else
                    birlerbinler = ""
                End If
        End Select

        sayi1 = virguloncesi \ 100
        sayi1 = Microsoft.VisualBasic.Right(sayi1, 1)
        Select Case sayi1
            Case 1
                yuzleryuzler = "YUZ"
            Case 2
                yuzleryuzler = "IKIYUZ"
            Case 3
                yuzleryuzler = "UCYUZ"
            Case 4
                yuzleryuzler = "DORTYUZ"
            Case 5
                yuzleryuzler = "BESYUZ"
            Case 6
                yuzleryuzler = "ALTIYUZ"
            Case 7
                yuzleryuzler = "YEDIYUZ"
            Case 8
                yuzleryuzler = "SEKIZYUZ"
            Case 9
                yuzleryuzler = "DOKUZYUZ"
            Case 0
                yuzleryuzler = ""
        End Select

        sayi1 = virguloncesi \ 10
        sayi1 = Microsoft.VisualBasic.Right(sayi1, 1)
        Select Case sayi1
            Case 1
                onlaryuzler = "ON"
            Case 2
                onlaryuzler = "YIRMI"
            Case 3
                onlaryuzler = "OTUZ"
            Case 4
                onlaryuzler = "KIRK"
            Case 5
                onlaryuzler = "ELLI"
            Case 6
                onlaryuzler = "ALTMIS"
            Case 7
                onlaryuzler = "YETMIS"
            Case 8
                onlaryuzler = "SEKSEN"
            Case 9
                onlaryuzler = "DOKSAN"
            Case 0
                onlaryuzler = ""
        End Select

        sayi1 = virguloncesi \ 1
        sayi1 = Microsoft.VisualBasic.Right(sayi1, 1)
        Select Case sayi1
            Case 1
                birleryuzler = "BIR"
            Case 2
                birleryuzler = "IKI"
            Case 3
                birleryuzler = "UC"
            Case 4
                birleryuzler = "DORT"
            Case 5
                birleryuzler = "BES"
            Case 6
                birleryuzler = "ALTI"
            Case 7
                birleryuzler = "YEDI"
            Case 8
                birleryuzler = "SEKIZ"
            Case 9
                birleryuzler = "DOKUZ"
            Case 0
                birleryuzler = ""
        End Select

        ' Trim only removes spaces at the ends, and TL is followed by a space, so a zero kuruş
        ' part ends as TL KR and a zero lira part starts with TL.
        Yaziyla = Trim(yuzlermilyar & onlarmilyar & birlermilyar & yuzlermilyon & onlarmilyon & birlermilyon & yuzlerbinler & onlarbinler & birlerbinler & yuzleryuzler & onlaryuzler & birleryuzler & "TL " & onlarkurus & birlerkurus & "KR")


    End Sub


    ''' <summary>
    ''' Loads the exchange-rate XML from the address in My.Settings.DovizKurlariAdresi and sets USD,
    ''' EUR and GBP from the Currency elements whose CurrencyCode attribute matches. Values are
    ''' parsed with the invariant culture, so a dot decimal separator in the feed reads the same on
    ''' a Turkish system.
    ''' </summary>
    Sub Getir()
        Try
            Dim xml As XDocument = XDocument.Load(My.Settings.DovizKurlariAdresi)
            Dim Kurlar As IEnumerable(Of XElement) = xml.Descendants("Currency")

            ' Single throws unless exactly one Currency element carries the code, and a missing
            ' element or empty value makes Parse throw; any such failure lands in the Catch.
            Dim Dolar As New Döviz With {
                .Alış = Decimal.Parse(Linq.Enumerable.Single(Of XElement)(Kurlar, Function(kur As XElement) kur.Attribute("CurrencyCode").Value = "USD").Element("BanknoteBuying").Value, CultureInfo.InvariantCulture),
                .Satış = Decimal.Parse(Linq.Enumerable.Single(Of XElement)(Kurlar, Function(kur As XElement) kur.Attribute("CurrencyCode").Value = "USD").Element("BanknoteSelling").Value, CultureInfo.InvariantCulture)
            }
            USD = Dolar

            Dim Euro As New Döviz With {
                .Alış = Decimal.Parse(Linq.Enumerable.Single(Of XElement)(Kurlar, Function(kur As XElement) kur.Attribute("CurrencyCode").Value = "EUR").Element("BanknoteBuying").Value, CultureInfo.InvariantCulture),
                .Satış = Decimal.Parse(Linq.Enumerable.Single(Of XElement)(Kurlar, Function(kur As XElement) kur.Attribute("CurrencyCode").Value = "EUR").Element("BanknoteSelling").Value, CultureInfo.InvariantCulture)
            }
            EUR = Euro

            Dim Pound As New Döviz With {
                .Alış = Decimal.Parse(Linq.Enumerable.Single(Of XElement)(Kurlar, Function(kur As XElement) kur.Attribute("CurrencyCode").Value = "GBP").Element("BanknoteBuying").Value, CultureInfo.InvariantCulture),
                .Satış = Decimal.Parse(Linq.Enumerable.Single(Of XElement)(Kurlar, Function(kur As XElement) kur.Attribute("CurrencyCode").Value = "GBP").Element("BanknoteSelling").Value, CultureInfo.InvariantCulture)
            }
            GBP = Pound

        Catch ex As Exception
            ' The Catch sets all three currencies to zero, replacing even those already assigned
            ' before the failure, so callers see either a complete set of rates or zeros; the
            ' string "0" is converted to Decimal on assignment.
            USD = New Döviz With {
               .Alış = "0",
               .Satış = "0"
            }
            EUR = New Döviz With {
               .Alış = "0",
               .Satış = "0"
            }

            GBP = New Döviz With {
               .Alış = "0",
               .Satış = "0"
            }
        End Try
    End Sub
    ''' <summary>
    ''' Boolean variant without a Try, so a failing query or a value that does not convert to
    ''' Boolean, such as a NULL, reaches the caller. A bit column arrives as a Boolean whose text
    ''' True or False converts back. With no row the result is the caller's bossa, which this helper
    ''' does not reset.
    ''' </summary>
    Function booldeger_al(ByVal sql_str As String, ByVal alan_adi1 As String, ByVal bossa As Boolean, ByRef sonuc1 As Boolean)

        Dim cmd1 As New SqlClient.SqlCommand(sql_str, baglanti)
        cmd1.Connection = baglanti
        cmd1.CommandText = sql_str
        cmd1.ExecuteNonQuery()
        Using dr1 As SqlDataReader = cmd1.ExecuteReader()
        If dr1.Read Then
            sonuc1 = dr1.Item(alan_adi1).ToString()
        Else
            sonuc1 = bossa
        End If
        End Using
    End Function
    ''' <summary>
    ''' Returns every column of the stock rows with this code in the current company.
    ''' SqlDataAdapter.Fill opens the shared connection itself if it is closed and leaves it as it
    ''' found it; no match gives an empty table, not Nothing.
    ''' </summary>
    Function StoklariGetir(ByVal stokkodu As String) As DataTable
        Dim cmd As New SqlClient.SqlCommand("select * from TBLSTOK WHERE Stok_Kodu=@stokkodu AND Sirket_Kodu=@sirketkodu", baglanti)
        cmd.Parameters.AddWithValue("@stokkodu", If(stokkodu, ""))
        cmd.Parameters.AddWithValue("@sirketkodu", If(sirketkodu, ""))
        Dim da As New SqlClient.SqlDataAdapter(cmd)
        Dim dt As New DataTable
        da.Fill(dt)
        Return dt
    End Function
    ''' <summary>
    ''' Rows come from the table-valued function fn_HizliStokKartlari_GenelDepo for the current
    ''' company, sorted by Stok_Adi.
    ''' </summary>
    Function HizliStoklariGetirGenel() As DataTable

        Dim cmd As New SqlClient.SqlCommand("SELECT * FROM [dbo].[fn_HizliStokKartlari_GenelDepo](@sirketkodu) order by Stok_Adi asc", baglanti)
        cmd.Parameters.AddWithValue("@sirketkodu", If(sirketkodu, ""))
        Dim da As New SqlClient.SqlDataAdapter(cmd)
        Dim dt As New DataTable
        da.Fill(dt)
        Return dt
    End Function
    ''' <summary>
    ''' Joins the depot quantities of vw_mevcutdepostok to the stock cards, giving one row per stock
    ''' and depot. The view is read WITH (NOLOCK), so uncommitted quantities can appear, and Barkod
    ''' comes back as an empty string instead of NULL. Because the WHERE clause also requires the
    ''' view's Sirket_Kodu to equal the company, only stock cards that have a row in the view are
    ''' returned.
    ''' </summary>
    Function HizliStoklariGetirdepo() As DataTable

        Dim cmd As New SqlClient.SqlCommand(" Select  ISNULL(dbo.TBLSTOK.Barkod,'') as  Barkod, 
    dbo.vw_mevcutdepostok.Depo_Kodu, dbo.vw_mevcutdepostok.Depo_Adi, dbo.vw_mevcutdepostok.miktar,dbo.vw_mevcutdepostok.Birim  
	 ,dbo.TBLSTOK.[Primary_Key] 
	 ,dbo.TBLSTOK.[Stok_Kodu] 
      ,dbo.TBLSTOK.[Stok_Adi] 
       ,dbo.TBLSTOK.[Risk] 
      ,dbo.TBLSTOK.[Zaman_Birimi] 
      ,dbo.TBLSTOK.[Kdv_Oran1] 
      ,dbo.TBLSTOK.[Asgari_Miktar] 
      ,dbo.TBLSTOK.[Alis_Fiyati1] 
     ,dbo.TBLSTOK.[Satis_Fiyati1] 
      ,dbo.TBLSTOK.[Satis_Fiyati2] 
      ,dbo.TBLSTOK.[Satis_Fiyati3] 
      ,dbo.TBLSTOK.[Satis_Fiyati4] 
       ,dbo.TBLSTOK.[Grup_Kodu] 
      ,dbo.TBLSTOK.[SKullanilan] 
      ,dbo.TBLSTOK.[Sira] 
      ,dbo.TBLSTOK.[TETT] 
      ,dbo.TBLSTOK.[Terazi] 
      ,dbo.TBLSTOK.[YerliUretim] 
      ,dbo.TBLSTOK.[PLU_No] 
      ,dbo.TBLSTOK.[PLU_Tipi] 
      ,dbo.TBLSTOK.[OkcKisim] 
      ,dbo.TBLSTOK.[MuafiyetKodu] 
      ,dbo.TBLSTOK.[OlusturulmaTarihi] 
      ,dbo.TBLSTOK.[Kullanici] 
      ,dbo.TBLSTOK.[KayitTarihi] 
 FROM         dbo.vw_mevcutdepostok WITH (NOLOCK)  
                      RIGHT OUTER JOIN  
                      dbo.TBLSTOK ON dbo.vw_mevcutdepostok.Stok_Kodu = dbo.TBLSTOK.Stok_Kodu   
 WHERE     (dbo.TBLSTOK.Sirket_Kodu = @sirketkodu  and dbo.vw_mevcutdepostok.Sirket_Kodu =@sirketkodu) ", baglanti)
        cmd.Parameters.AddWithValue("@sirketkodu", If(sirketkodu, ""))


        Dim da As New SqlClient.SqlDataAdapter(cmd)
        Dim dt As New DataTable
        da.Fill(dt)
        Return dt
    End Function
    ''' <summary>
    ''' Stock cards from fn_StokKartlari for the current company, highest Primary_Key first.
    ''' </summary>
    Function StokKartlariGetir() As DataTable

        Dim cmd As New SqlClient.SqlCommand(" SELECT * FROM dbo.[fn_StokKartlari](@sirketkodu) order by Primary_Key desc", baglanti)
        cmd.Parameters.AddWithValue("@sirketkodu", If(sirketkodu, ""))
        Dim da As New SqlClient.SqlDataAdapter(cmd)
        Dim dt As New DataTable
        da.Fill(dt)
        Return dt
    End Function

    Function BirimGetir() As DataTable

        Dim cmd As New SqlClient.SqlCommand("SELECT * FROM TBLSTBIRIM WHERE Sirket_Kodu=@sirketkodu", baglanti)
        cmd.Parameters.AddWithValue("@sirketkodu", If(sirketkodu, ""))
        Dim da As New SqlClient.SqlDataAdapter(cmd)
        Dim dt As New DataTable
        da.Fill(dt)
        Return dt
    End Function
    Function ZamanBirimGetir() As DataTable

        Dim cmd As New SqlClient.SqlCommand("SELECT * FROM TBLSTZMBIRIM WHERE Sirket_Kodu=@sirketkodu", baglanti)
        cmd.Parameters.AddWithValue("@sirketkodu", If(sirketkodu, ""))
        Dim da As New SqlClient.SqlDataAdapter(cmd)
        Dim dt As New DataTable
        da.Fill(dt)
        Return dt
    End Function
    ''' <summary>
    ''' Not filtered by company: returns the ID of every TBLTERMINAL row.
    ''' </summary>
    Function Terminaller() As DataTable

        Dim cmd As New SqlClient.SqlCommand("SELECT ID FROM TBLTERMINAL", baglanti)
        Dim da As New SqlClient.SqlDataAdapter(cmd)
        Dim dt As New DataTable
        da.Fill(dt)
        Return dt
    End Function
    ''' <summary>
    ''' Each TBLCRM getter from here to ButonEdt returns the rows with one fixed Kod, lowest key
    ''' first. They read with NOLOCK, so uncommitted rows can be included, and they do not filter by
    ''' company.
    ''' </summary>
    Function Modul() As DataTable

        Dim cmd As New SqlClient.SqlCommand("SELECT * FROM TBLCRM  with(nolock) WHERE Kod='1M0' ORDER BY Primary_Key ASC", baglanti)
        Dim da As New SqlClient.SqlDataAdapter(cmd)
        Dim dt As New DataTable
        da.Fill(dt)
        Return dt
    End Function
    Function SonKapanisdt() As DataTable

        Dim cmd As New SqlClient.SqlCommand("SELECT * FROM TBLCRM  with(nolock) WHERE Kod='3K8' ORDER BY Primary_Key ASC", baglanti)
        Dim da As New SqlClient.SqlDataAdapter(cmd)
        Dim dt As New DataTable
        da.Fill(dt)
        Return dt
    End Function
    Function LisansBitisdt() As DataTable

        Dim cmd As New SqlClient.SqlCommand("SELECT * FROM TBLCRM  with(nolock) WHERE Kod='OL9' ORDER BY Primary_Key ASC", baglanti)
        Dim da As New SqlClient.SqlDataAdapter(cmd)
        Dim dt As New DataTable
        da.Fill(dt)
        Return dt
    End Function
    Function LisansBaslangicdt() As DataTable

        Dim cmd As New SqlClient.SqlCommand("SELECT * FROM TBLCRM  with(nolock) WHERE Kod='4T2' ORDER BY Primary_Key ASC", baglanti)
        Dim da As New SqlClient.SqlDataAdapter(cmd)
        Dim dt As New DataTable
        da.Fill(dt)
        Return dt
    End Function
    Function ButonEdt() As DataTable

        Dim cmd As New SqlClient.SqlCommand("SELECT * FROM TBLCRM  with(nolock) WHERE Kod='6O7' ORDER BY Primary_Key ASC", baglanti)
        Dim da As New SqlClient.SqlDataAdapter(cmd)
        Dim dt As New DataTable
        da.Fill(dt)
        Return dt
    End Function
    ''' <summary>
    ''' Lists the databases on the connected server, leaving out master, tempdb, model, msdb and
    ''' distribution by name.
    ''' </summary>
    Function Sys_Databases() As DataTable

        Dim cmd As New SqlClient.SqlCommand("SELECT name FROM sys.databases where name not in ('master','tempdb','model','msdb','distribution')", baglanti)
        Dim da As New SqlClient.SqlDataAdapter(cmd)
        Dim dt As New DataTable
        da.Fill(dt)
        Return dt
    End Function

    Function Traces() As DataTable

        Dim dt As DataTable

        Return dt
    End Function
    ''' <summary>
    ''' Returns the TBLKSHESAP rows with AnaHesap '1' for the company; HesapKartlari below returns
    ''' those with '0'.
    ''' </summary>
    Function AnaHesapKartlari() As DataTable

        Dim cmd As New SqlClient.SqlCommand("SELECT HesapKodu,HesapAdi FROM TBLKSHESAP WHERE AnaHesap='1' AND SirketKodu=@sirketkodu", baglanti)
        cmd.Parameters.AddWithValue("@sirketkodu", If(sirketkodu, ""))
        Dim da As New SqlClient.SqlDataAdapter(cmd)
        Dim dt As New DataTable
        da.Fill(dt)
        Return dt
    End Function
    Function HesapKartlari() As DataTable

        Dim cmd As New SqlClient.SqlCommand("SELECT HesapKodu,HesapAdi FROM TBLKSHESAP WHERE AnaHesap='0' AND SirketKodu=@sirketkodu", baglanti)
        cmd.Parameters.AddWithValue("@sirketkodu", If(sirketkodu, ""))
        Dim da As New SqlClient.SqlDataAdapter(cmd)
        Dim dt As New DataTable
        da.Fill(dt)
        Return dt
    End Function
    ''' <summary>
    ''' Returns only the ten TBLVARD rows of the company with the highest Primary_Key, newest first.
    ''' </summary>
    Function Vardiyalar() As DataTable

        Dim cmd As New SqlClient.SqlCommand("SELECT TOP 10 Vardiya_No,Kasiyer_Ad_Soyad FROM TBLVARD WHERE Sirket_Kodu=@sirketkodu ORDER BY Primary_Key DESC", baglanti)
        cmd.Parameters.AddWithValue("@sirketkodu", If(sirketkodu, ""))
        Dim da As New SqlClient.SqlDataAdapter(cmd)
        Dim dt As New DataTable
        da.Fill(dt)
        Return dt
    End Function
    ''' <summary>
    ''' Reads every TBLDOVKUR row, not limited to a company.
    ''' </summary>
    Function Dovizler() As DataTable

        Dim cmd As New SqlClient.SqlCommand("SELECT Primary_Key,Sembol,Tur_1 FROM TBLDOVKUR", baglanti)
        Dim da As New SqlClient.SqlDataAdapter(cmd)
        Dim dt As New DataTable
        da.Fill(dt)
        Return dt
    End Function
    Function Doktorlar() As DataTable

        Dim cmd As New SqlClient.SqlCommand("SELECT Dr_No,Dr_AdSoyad FROM TBLDR WHERE Sirket_Kodu=@sirketkodu", baglanti)
        cmd.Parameters.AddWithValue("@sirketkodu", If(sirketkodu, ""))
        Dim da As New SqlClient.SqlDataAdapter(cmd)
        Dim dt As New DataTable
        da.Fill(dt)
        Return dt
    End Function
    Function YaglariGetir() As DataTable

        Dim cmd As New SqlClient.SqlCommand("SELECT Stok_Kodu,Stok_Adi FROM TBLSRVYGKM WHERE Sirket_Kodu=@sirketkodu", baglanti)
        cmd.Parameters.AddWithValue("@sirketkodu", If(sirketkodu, ""))
        Dim da As New SqlClient.SqlDataAdapter(cmd)
        Dim dt As New DataTable
        da.Fill(dt)
        Return dt
    End Function
    Function Kasalar() As DataTable

        Dim cmd As New SqlClient.SqlCommand("SELECT Kasa_Kodu,Kasa_Adi FROM TBLKASA WHERE Sirket_Kodu=@sirketkodu", baglanti)
        cmd.Parameters.AddWithValue("@sirketkodu", If(sirketkodu, ""))
        Dim da As New SqlClient.SqlDataAdapter(cmd)
        Dim dt As New DataTable
        da.Fill(dt)
        Return dt
    End Function

    ''' <summary>
    ''' Selects the TBLKASA rows of the company whose Kasa_Adi contains KRED; whether LIKE ignores
    ''' case here depends on the column collation.
    ''' </summary>
    Function KKKasalar() As DataTable

        Dim cmd As New SqlClient.SqlCommand("SELECT Kasa_Kodu,Kasa_Adi FROM TBLKASA WHERE (Kasa_Adi like '%KRED%') AND Sirket_Kodu=@sirketkodu", baglanti)
        cmd.Parameters.AddWithValue("@sirketkodu", If(sirketkodu, ""))
        Dim da As New SqlClient.SqlDataAdapter(cmd)
        Dim dt As New DataTable
        da.Fill(dt)
        Return dt
    End Function
    Function NKKasalar() As DataTable

        ' NAKIT is matched in upper- and lower-case spellings with both dotted and dotless i,
        ' because whether LIKE treats these as equal depends on the column collation.
        Dim cmd As New SqlClient.SqlCommand("SELECT Kasa_Kodu,Kasa_Adi FROM TBLKASA WHERE (Kasa_Adi like '%NAKIT%' OR Kasa_Adi like '%NAKİT%' OR Kasa_Adi like '%nakit%' OR Kasa_Adi like '%nakıt%') AND Sirket_Kodu=@sirketkodu", baglanti)
        cmd.Parameters.AddWithValue("@sirketkodu", If(sirketkodu, ""))
        Dim da As New SqlClient.SqlDataAdapter(cmd)
        Dim dt As New DataTable
        da.Fill(dt)
        Return dt
    End Function
    Function Depolar() As DataTable

        Dim cmd As New SqlClient.SqlCommand("SELECT Depo_Kodu,Depo_Adi FROM TBLDPSABIT WHERE  Sirket_Kodu=@sirketkodu", baglanti)
        cmd.Parameters.AddWithValue("@sirketkodu", If(sirketkodu, ""))
        Dim da As New SqlClient.SqlDataAdapter(cmd)
        Dim dt As New DataTable
        da.Fill(dt)
        Return dt
    End Function

    Function GrupKodlari() As DataTable

        Dim cmd As New SqlClient.SqlCommand("SELECT Grup_Kodu,Grup_Adi FROM TBLSTGRUP WHERE Sirket_Kodu=@sirketkodu ORDER BY Grup_Adi ASC", baglanti)
        cmd.Parameters.AddWithValue("@sirketkodu", If(sirketkodu, ""))
        Dim da As New SqlClient.SqlDataAdapter(cmd)
        Dim dt As New DataTable
        da.Fill(dt)
        Return dt
    End Function
    ''' <summary>
    ''' Returns each code with a display text built as Kod-Aciklama, for the TBLMUAFIYET rows of
    ''' type OZEL MATRAH across all companies.
    ''' </summary>
    Function Muafiyetler() As DataTable

        Dim cmd As New SqlClient.SqlCommand("SELECT Kod,Kod +'-'+ Aciklama as Aciklama FROM TBLMUAFIYET WHERE Tur='OZEL MATRAH' ORDER BY Kod ASC", baglanti)
        Dim da As New SqlClient.SqlDataAdapter(cmd)
        Dim dt As New DataTable
        da.Fill(dt)
        Return dt
    End Function
    Function Plasiyerler() As DataTable

        Dim cmd As New SqlClient.SqlCommand("SELECT Plasiyer_Kodu,Plasiyer_Adi FROM TBLPLSYR WHERE Sirket_Kodu=@sirketkodu", baglanti)
        cmd.Parameters.AddWithValue("@sirketkodu", If(sirketkodu, ""))
        Dim da As New SqlClient.SqlDataAdapter(cmd)
        Dim dt As New DataTable
        da.Fill(dt)
        Return dt
    End Function
    Function MedikalIslemler() As DataTable

        Dim cmd As New SqlClient.SqlCommand("SELECT Islem_Kodu,Islem_Adi FROM TBLMUAYISL WHERE Sirket_Kodu=@sirketkodu", baglanti)
        cmd.Parameters.AddWithValue("@sirketkodu", If(sirketkodu, ""))
        Dim da As New SqlClient.SqlDataAdapter(cmd)
        Dim dt As New DataTable
        da.Fill(dt)
        Return dt
    End Function
    Function TigleriGetir() As DataTable

        Dim cmd As New SqlClient.SqlCommand("SELECT TIG_Kodu,TIG_Adi FROM TBL_TIG WHERE Sirket_Kodu=@sirketkodu", baglanti)
        cmd.Parameters.AddWithValue("@sirketkodu", If(sirketkodu, ""))
        Dim da As New SqlClient.SqlDataAdapter(cmd)
        Dim dt As New DataTable
        da.Fill(dt)
        Return dt
    End Function
    ''' <summary>
    ''' Every TBLOKCKISIM row, unfiltered.
    ''' </summary>
    Function OkcKisimlar() As DataTable

        Dim cmd As New SqlClient.SqlCommand("SELECT * FROM TBLOKCKISIM ", baglanti)
        Dim da As New SqlClient.SqlDataAdapter(cmd)
        Dim dt As New DataTable
        da.Fill(dt)
        Return dt
    End Function
    ''' <summary>
    ''' Totals Net_Tutar of the tbl_sgfatura rows with F = 0 dated between ilktarih and sontarih.
    ''' The total covers every customer card that shares the identity number of carikod, so several
    ''' cards with the same number are added together. That number is TC_Kimlik_No when
    ''' Sahis_Sirketi is 1 and Vergi_Kimlik_No when it is 0.
    ''' </summary>
    Function EarsivLimitiKontrol_Et(ByVal carikod As String, ByVal ilktarih As String, ByVal sontarih As String, ByVal bossa As Double, ByRef sonucdbl As Double)
        bossa = 0.0
        ' @carikodlar collects the matching Cari_Kod values into one comma-separated list, and
        ' dbo.SimpleSplitFunction turns that list back into rows for the IN test. The dates are
        ' sent as strings and converted by SQL Server, so they must be in a format it accepts for
        ' the BETWEEN comparison.
        Dim command As String = " declare @vergino as varchar(11) " & _
                                " declare @carikodlar as varchar(250) " & _
                                " SET @vergino = (select case Sahis_Sirketi " & _
                                "                      WHEN 1 THEN TC_Kimlik_No " & _
                                "                      WHEN 0 THEN Vergi_Kimlik_No " & _
                                "                    END from TBLCARI where cari_Kod=@carikod) " & _
                                " select @carikodlar=coalesce(@carikodlar+',','')+Cari_Kod FROM TBLCARI " & _
                                " WHERE TC_Kimlik_No=@vergino or Vergi_Kimlik_No=@vergino  " & _
                                " select Sum(Net_Tutar) as ToplamTutar from tbl_sgfatura  " & _
                                " where Tarih BETWEEN @ilktarih AND @sontarih AND " & _
                                " Cari_Kodu IN ((SELECT * FROM dbo.SimpleSplitFunction(@carikodlar,','))) AND F=0 " & _
                                " "

        Try
            Dim cmd As New SqlClient.SqlCommand(command, baglanti)
            cmd.Connection = baglanti
            cmd.CommandText = command
            cmd.Parameters.AddWithValue("@carikod", If(carikod, ""))
            cmd.Parameters.AddWithValue("@ilktarih", If(ilktarih, ""))
            cmd.Parameters.AddWithValue("@sontarih", If(sontarih, ""))
            cmd.ExecuteNonQuery()
            Using dr As SqlDataReader = cmd.ExecuteReader()
            ' SUM over no rows still yields one row holding NULL, so the reader always finds a
            ' row; the empty text then fails the conversion and sonucdbl keeps the caller's value.
            If dr.Read Then
                sonucdbl = dr.Item("ToplamTutar").ToString()
            Else
                sonucdbl = bossa
            End If
            End Using
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Returns only the tariff rows with F = '0' for the company.
    ''' </summary>
    Function TarifeleriGetir() As DataTable

        Dim cmd As New SqlClient.SqlCommand("SELECT TarifeNo,TarifeAdi FROM TBL_YDMNPRM WHERE F='0' AND SirketKodu=@sirketkodu", baglanti)
        cmd.Parameters.AddWithValue("@sirketkodu", If(sirketkodu, ""))
        Dim da As New SqlClient.SqlDataAdapter(cmd)
        Dim dt As New DataTable
        da.Fill(dt)
        Return dt
    End Function
    Function CarileriGetir() As DataTable

        Dim cmd As New SqlClient.SqlCommand("SELECT Cari_Kod,Cari_Adi FROM TBLCARI WHERE Sirket_Kodu=@sirketkodu", baglanti)
        cmd.Parameters.AddWithValue("@sirketkodu", If(sirketkodu, ""))
        Dim da As New SqlClient.SqlDataAdapter(cmd)
        Dim dt As New DataTable
        da.Fill(dt)
        Return dt
    End Function
    Function MenleriGetir() As DataTable

        Dim cmd As New SqlClient.SqlCommand("SELECT MenKodu,MenNedeni FROM TBL_YDMNMN WHERE  SirketKodu=@sirketkodu", baglanti)
        cmd.Parameters.AddWithValue("@sirketkodu", If(sirketkodu, ""))
        Dim da As New SqlClient.SqlDataAdapter(cmd)
        Dim dt As New DataTable
        da.Fill(dt)
        Return dt
    End Function
    Function MenEdenBirimleriGetir() As DataTable

        Dim cmd As New SqlClient.SqlCommand("SELECT BirimKodu,BirimAdi FROM TBL_YDMNMNBR WHERE  SirketKodu=@sirketkodu", baglanti)
        cmd.Parameters.AddWithValue("@sirketkodu", If(sirketkodu, ""))
        Dim da As New SqlClient.SqlDataAdapter(cmd)
        Dim dt As New DataTable
        da.Fill(dt)
        Return dt
    End Function
    ''' <summary>
    ''' Loads serial-port settings for the branch code typed in FrmGiris.txtsubekodu into the module
    ''' fields below and reports through kayitvarmi whether a row exists; the code is matched
    ''' against Sirket_Kodu. With no row the fields keep earlier values. The lower-case column names
    ''' still resolve because SqlDataReader retries a name lookup case-insensitively. A NULL column
    ''' throws on assignment.
    ''' </summary>
    Sub TeraziPortBilgileriGetir(ByRef kayitvarmi As Boolean)

        Dim Command As String
        Command = "SELECT [PortAdi],[Baudrate],[Parity],[Databits],[Stopbits],LcdPortAdi,LcdBaudrate FROM TBL_HSSABIT WHERE  Sirket_Kodu=@subekodu "
        Dim cmd As New SqlClient.SqlCommand(Command, baglanti)
        cmd.Connection = baglanti
        cmd.CommandText = Command
        cmd.Parameters.AddWithValue("@subekodu", If(FrmGiris.txtsubekodu.Text, ""))
        Using dr As SqlDataReader = cmd.ExecuteReader()
        If dr.Read Then
            portadi = dr.Item("portadi")
            parity = dr.Item("parity")
            databits = dr.Item("databits")
            stopbits = dr.Item("stopbits")
            baudrate = dr.Item("baudrate")

            lcdportadi = dr.Item("lcdportadi")
            lcdbaudrate = dr.Item("lcdbaudrate")
            kayitvarmi = True
        Else
            kayitvarmi = False
        End If
        End Using
    End Sub
    ''' <summary>
    ''' Filled by TeraziPortBilgileriGetir; lcdportadi and lcdbaudrate come from LcdPortAdi and
    ''' LcdBaudrate of the same row.
    ''' </summary>
    Public portadi As String
    Public parity As Integer
    Public baudrate As Integer
    Public databits As Integer
    Public stopbits As Integer

    Public lcdportadi As String
    Public lcdbaudrate As Integer

    'e-dönüşüm işlemleri

    Dim gonderici As String
    ''' <summary>
    ''' Bearer token set by Token_Al. SetHeaders reads it each time a request is built, so calls
    ''' made before a token is obtained send an empty one.
    ''' </summary>
    Public accessToken As String = String.Empty

    'e-dönüşüm işlemleri

    Function IslemNoGetir()

        ' Increments the shared ISLEM NO counter and reads it back, so each call uses up one
        ' number. The update goes through Sorgu_Calistir, so its errors reach the caller. The read
        ' goes through strdeger_al, which returns an empty string when the row is missing, not the
        ' -1 passed in.
        Sorgu_Calistir(" UPDATE TBLNO SET Kod2=Kod2+1 WHERE Modul='ISLEM NO' ")
        Dim islemno As String
        strdeger_al("SELECT Kod2 as no FROM TBLNO WHERE Modul='ISLEM NO'", "no", "-1", islemno)

        Return islemno
    End Function
    ''' <summary>
    ''' Prepares the e-invoice session: it reads the stored credentials and aliases from TBLEFAT,
    ''' passes them through sifre.DecryptString128Bit, creates the shared Client for
    ''' My.Settings.EFaturaServisAdresi and asks Mim_GetToken for a token. None of the queries has a
    ''' WHERE clause, so each value comes from the first row TBLEFAT returns. accessToken changes
    ''' only when ErrorStatus is Nothing; otherwise any earlier token is kept.
    ''' </summary>
    Function Token_Al()

        Dim kullaniciadi As String
        strdeger_al("SELECT Kullanici_Adi FROM TBLEFAT", "Kullanici_Adi", "", kullaniciadi)
        Dim parola As String
        strdeger_al("SELECT Sifre FROM TBLEFAT", "Sifre", "", parola)
        Dim gondereticilik As String
        strdeger_al("SELECT Gonderici_Etiket FROM TBLEFAT", "Gonderici_Etiket", "", gondereticilik)
        Dim irsaliyegondericietiket As String
        strdeger_al("SELECT Irsaliye_Gonderici_Etiket FROM TBLEFAT", "Irsaliye_Gonderici_Etiket", "", irsaliyegondericietiket)
        ' gonderici becomes the sender_alias of each invoice posted by Mim_EFaturaGonder and
        ' Mim_EarsivFaturaGonder.
        gonderici = sifre.DecryptString128Bit(gondereticilik, "-")

        kullaniciadi = sifre.DecryptString128Bit(kullaniciadi, "-")
        parola = sifre.DecryptString128Bit(parola, "-")

        Client = New RestClient(My.Settings.EFaturaServisAdresi)
        Dim tokenResult = Mim_GetToken(New RequestModel.Mim_TokenRequest With {.username = kullaniciadi, .password = parola})
        If tokenResult.ErrorStatus Is Nothing Then
            accessToken = tokenResult.Result.access_token
        End If
    End Function


    ''' <summary>
    ''' Shape of the token reply that RestSharp deserialises into; the property names match the JSON
    ''' keys, and only access_token is used here.
    ''' </summary>
    Public Class Mim_TokenResponse

        Public Property access_token As String
        Public Property created_at As DateTime
        Public Property expires_at As DateTime
        Public Property expires_in As Integer
        Public Property permission As String

    End Class

    ''' <summary>
    ''' Pairs a result with an error status; Token_Al treats an ErrorStatus of Nothing as success.
    ''' </summary>
    Public Class Mim_GeneralResponse(Of T)
        Public Property ErrorStatus As ResponseModel.Status
        Public Property Result As T
    End Class

    ''' <summary>
    ''' Set by Mim_GetToken and sent as the dev-code header of each request built afterwards, so it
    ''' is empty until a token has been requested.
    ''' </summary>
    Dim developerCode As String

    ''' <summary>
    ''' Reads and decodes the developer code, then posts the user name and password to /account/auth
    ''' on the shared Client and returns the deserialised reply. Client must already exist, which
    ''' Token_Al ensures by creating it just before this call.
    ''' </summary>
    Public Function Mim_GetToken(model As RequestModel.Mim_TokenRequest) As Mim_GeneralResponse(Of Mim_TokenResponse)

        Dim devcode As String = ""
        strdeger_al("SELECT Dev FROM TBLEFAT", "Dev", "", devcode)

        developerCode = sifre.DecryptString128Bit(devcode, "-")


        Dim request As New RestRequest("/account/auth", Method.POST)
        Dim body As String = "{" & vbLf &
                            "    ""username"": """ & model.username & """," & vbLf &
                            "    ""password"": """ & model.password & """" & vbLf &
                            "}"

        request.AddHeader("dev-code", developerCode)

        request.AddParameter("application/json", body, ParameterType.RequestBody)

        Dim response As IRestResponse(Of Mim_TokenResponse) = Client.Execute(Of Mim_TokenResponse)(request)

        ' ErrorStatus is filled only when RestSharp reports an ErrorException, and then holds the
        ' HTTP status code and that exception's message. Result is set in either case and is
        ' Nothing when nothing was deserialised.
        Dim cevap As New Mim_GeneralResponse(Of Mim_TokenResponse) With {
                                                                            .ErrorStatus = If(response.ErrorException Is Nothing, Nothing, New ResponseModel.Status With {.Code = response.StatusCode, .Message = response.ErrorException.Message})
                                                                        }
        cevap.Result = response.Data
        Return cevap

    End Function
    ''' <summary>
    ''' Posts an invoice document to /earchive, with the sender alias from Token_Al and the given
    ''' receiver alias, and returns the raw response for the caller to inspect. faturaicerik is
    ''' placed inside a JSON string as it is, so it must already be text that is valid there.
    ''' </summary>
    Public Function Mim_EarsivFaturaGonder(faturaicerik As String, alici As String) As RestResponse
        Dim request As RestRequest = SetHeaders("/earchive", accessToken)
        request.Method = Method.POST
        request.AddHeader("dev-code", developerCode)
        request.AddHeader("Content-Type", "application/json")
        Dim body As String = "{" & vbLf &
                            "    ""content"": """ & faturaicerik & """," & vbLf & """sender_alias"": """ & gonderici & """," & vbLf & """receiver_alias"": """ & alici & """ " & vbLf & "}"
        request.AddParameter("application/json", body, ParameterType.RequestBody)
        Dim response As IRestResponse = Client.Execute(request)
        Return response
    End Function
    ''' <summary>
    ''' Same as Mim_EarsivFaturaGonder, but posts to /einvoice.
    ''' </summary>
    Public Function Mim_EFaturaGonder(faturaicerik As String, alici As String) As RestResponse
        Dim request As RestRequest = SetHeaders("/einvoice", accessToken)
        request.Method = Method.POST
        request.AddHeader("dev-code", developerCode)
        request.AddHeader("Content-Type", "application/json")
        Dim body As String = "{" & vbLf &
                            "    ""content"": """ & faturaicerik & """," & vbLf & """sender_alias"": """ & gonderici & """," & vbLf & """receiver_alias"": """ & alici & """ " & vbLf & "}"
        request.AddParameter("application/json", body, ParameterType.RequestBody)
        Dim response As IRestResponse = Client.Execute(request)
        Return response
    End Function

    ''' <summary>
    ''' Fetches incoming e-invoices for the company's Calisma_Yili from TBLSRKT, covering the first
    ''' to the last day of that year, at most 100 per request. When the reply contains the service's
    ''' no-documents text, a message box is shown and Nothing is returned; otherwise the JSON is
    ''' deserialised into GelenFatura.GelenFaturalar.
    ''' </summary>
    Public Function Mim_GelenTransfer() As GelenFatura.GelenFaturalar
        Dim yil As Integer
        Try
            Using cmd1 As New SqlClient.SqlCommand("SELECT Calisma_Yili FROM TBLSRKT Where Sirket_Kodu=@sirketkodu", baglanti)
                cmd1.Parameters.AddWithValue("@sirketkodu", If(sirketkodu, ""))
                Using dr1 As SqlDataReader = cmd1.ExecuteReader()
                    If dr1.Read Then
                        yil = dr1.Item("Calisma_Yili").ToString()
                    Else
                        yil = 0
                    End If
                End Using
            End Using
        Catch ex As Exception
        End Try

        Dim tarih1 = Format(New Date(yil, 1, 1), "yyyy-MM-dd")
        Dim tarih2 = Format(New Date(yil, 12, 31), "yyyy-MM-dd")

        ' With only the path given, SetHeaders keeps the default JSON content type and still adds
        ' the bearer header from accessToken.
        Dim request As RestRequest = SetHeaders("/einvoice?direction=in&start_date=" & tarih1 & "&end_date=" & tarih2 & "&limit=100&type=json")
        request.Method = Method.GET
        request.AddHeader("dev-code", developerCode)
        Dim response As IRestResponse = Client.Execute(request)

        If response.Content.Contains("Belirtilen koşullara uygun belge bulunamadı.") Then
            MsgBox("Gelen Fatura Yok")
        Else
            Return New JavaScriptSerializer().Deserialize(Of GelenFatura.GelenFaturalar)(response.Content)
        End If



    End Function

    ''' <summary>
    ''' Posts a mark with the value erp for the given incoming invoice and returns the reply parsed
    ''' as a JSON string; a reply body that is not a JSON string makes the deserialiser throw.
    ''' </summary>
    Public Function Mim_FaturaOkunduIsaretle(uuid As String) As String
        Dim request As RestRequest = SetHeaders(String.Format("/einvoice/{0}/mark/?mark={1}", uuid, "erp"), accessToken)
        request.Method = Method.POST

        request.AddHeader("dev-code", developerCode)

        request.AddHeader("Content-Type", "application/json")
        Dim response As IRestResponse = Client.Execute(request)
        Return New JavaScriptSerializer().Deserialize(Of String)(response.Content)
    End Function
    ''' <summary>
    ''' Same marking for an e-despatch document under /edespatch.
    ''' </summary>
    Public Function Mim_IrsaliyeOkunduIsaretle(uuid As String) As String
        Dim request As RestRequest = SetHeaders(String.Format("/edespatch/{0}/mark/?mark={1}", uuid, "erp"), accessToken)
        request.Method = Method.POST

        request.AddHeader("dev-code", developerCode)

        request.AddHeader("Content-Type", "application/json")
        Dim response As IRestResponse = Client.Execute(request)
        Return New JavaScriptSerializer().Deserialize(Of String)(response.Content)
    End Function

    ''' <summary>
    ''' Shared client created by Token_Al; every Mim_ call executes on it, so it must be set before
    ''' any of them runs.
    ''' </summary>
    Public Client As RestClient = Nothing
    ''' <summary>
    ''' Holds the request most recently built by SetHeaders; the invoice export helpers below use
    ''' this field directly after their If branches.
    ''' </summary>
    Public Request As RestRequest = Nothing
    ''' <summary>
    ''' Starts a new request for apiPath and stores it in the shared Request, replacing the previous
    ''' one. It sets the given Content-Type, a bearer Authorization header from the current
    ''' accessToken and JSON as the request format.
    ''' </summary>
    Public Function SetHeaders(apiPath As String, Optional contentType As String = "application/json") As RestRequest
        Request = New RestRequest()
        Request.Resource = apiPath
        Request.AddHeader("Content-Type", contentType)
        Request.AddHeader("Authorization", "bearer " & accessToken)
        Request.RequestFormat = DataFormat.Json
        Return Request
    End Function
    ''' <summary>
    ''' Queries /kep/ followed by vknTckn and deserialises the reply as an array of customer
    ''' records; vknTckn is appended to the path as it is.
    ''' </summary>
    Public Function Mim_CheckRequest(vknTckn As String) As ResponseModel.Mim_CustomerCheckResponse()
        Dim request As RestRequest = SetHeaders("/kep/" + vknTckn, accessToken)
        request.Method = Method.GET
        request.AddHeader("dev-code", developerCode)

        Dim response As IRestResponse = Client.Execute(request)
        Return New JavaScriptSerializer().Deserialize(Of ResponseModel.Mim_CustomerCheckResponse())(response.Content)
    End Function

    ''' <summary>
    ''' Gets the status of an e-invoice by UUID; Mim_EArsivDurumSorgula does the same under
    ''' /earchive and parses into the same result type.
    ''' </summary>
    Public Function Mim_EFaturaDurumSorgula(Uuid As String) As ResponseModel.Mim_EFaturaDurumSonucu
        Dim request As RestRequest = SetHeaders(String.Format("/einvoice/{0}/status", Uuid), "application/json")
        request.Method = Method.GET
        request.AddHeader("dev-code", developerCode)

        Dim response As IRestResponse = Client.Execute(request)
        Return New JavaScriptSerializer().Deserialize(Of ResponseModel.Mim_EFaturaDurumSonucu)(response.Content)
    End Function
    Public Function Mim_EArsivDurumSorgula(Uuid As String) As ResponseModel.Mim_EFaturaDurumSonucu
        Dim request As RestRequest = SetHeaders(String.Format("/earchive/{0}/status", Uuid), "application/json")
        request.Method = Method.GET
        request.AddHeader("dev-code", developerCode)

        Dim response As IRestResponse = Client.Execute(request)
        Return New JavaScriptSerializer().Deserialize(Of ResponseModel.Mim_EFaturaDurumSonucu)(response.Content)
    End Function
    ''' <summary>
    ''' Reads /invoicing/balance and deserialises the reply into ResponseModel.KontorDurumu.
    ''' </summary>
    Public Function KontorSorgula() As ResponseModel.KontorDurumu
        Dim request As RestRequest = SetHeaders("/invoicing/balance", "application/json")
        request.Method = Method.GET
        request.AddHeader("dev-code", developerCode)

        Dim response As IRestResponse = Client.Execute(request)
        Return New JavaScriptSerializer().Deserialize(Of ResponseModel.KontorDurumu)(response.Content)
    End Function


    ''' <summary>
    ''' Accepts an incoming invoice with a PUT to its reply path and no body; Mim_FaturaRedEt sends
    ''' DELETE to the same path with a description. Both return the raw reply text.
    ''' </summary>
    Public Function Mim_FaturaKabul(uuid As String) As String
        Dim request As RestRequest = SetHeaders(String.Format("/einvoice/{0}/reply/", uuid), "application/json")
        request.Method = Method.PUT
        request.AddHeader("dev-code", developerCode)
        request.AddHeader("Content-Type", "application/json")
        Dim response As IRestResponse = Client.Execute(request)
        Return response.Content
    End Function

    ''' <summary>
    ''' Redsebebi is inserted into the JSON as it is, so it must not contain unescaped quotes or
    ''' backslashes.
    ''' </summary>
    Public Function Mim_FaturaRedEt(uuid As String, Redsebebi As String) As String
        Dim request As RestRequest = SetHeaders(String.Format("/einvoice/{0}/reply/", uuid), "application/json")
        request.Method = Method.DELETE
        request.AddHeader("dev-code", developerCode)
        request.AddHeader("Content-Type", "application/json")
        Dim body As String = "{" & vbLf &
                            "    ""description"": """ + Redsebebi + """" & vbLf +
                             "}"
        request.AddParameter("application/json", body, ParameterType.RequestBody)

        Dim response As IRestResponse = Client.Execute(request)

        Return response.Content
    End Function
    ''' <summary>
    ''' Posts a cancel request for an e-archive invoice and returns the raw reply text.
    ''' </summary>
    Public Function EarsivIptalEt(uuid As String) As String
        Dim request As RestRequest = SetHeaders(String.Format("/earchive/{0}/cancel", uuid), "application/json")
        request.Method = Method.POST
        request.AddHeader("dev-code", developerCode)
        request.AddHeader("Content-Type", "application/json")
        Dim response As IRestResponse = Client.Execute(request)
        Return response.Content
    End Function
    ''' <summary>
    ''' Asks the service to e-mail an e-archive invoice. receivers is inserted unquoted as the JSON
    ''' value, so the caller must pass ready-made JSON, such as an array literal of quoted address
    ''' strings.
    ''' </summary>
    Public Function Mim_EArchiveSendMail(receivers As String, uuid As String) As String
        Dim request As RestRequest = SetHeaders(String.Format("/earchive/{0}/email", uuid), accessToken)
        request.Method = Method.POST
        request.AddHeader("dev-code", developerCode)
        request.AddHeader("Content-Type", "application/json")
        Dim body As String = "{" & vbCrLf &
                            vbLf &
                             "  ""receivers"":" + receivers + vbLf +
                             "}"
        request.AddParameter("application/json", body, ParameterType.RequestBody)
        Dim response As IRestResponse = Client.Execute(request)
        Return response.Content
    End Function

    ''' <summary>
    ''' Exports an e-invoice (efatura True) or an e-archive invoice as PDF. The file is written as
    ''' fatno.pdf under the startup folder, in Giden Faturalar when giden is True and Gelen
    ''' Faturalar otherwise. The reply's content field is Base64 and is decoded before writing; the
    ''' folder must exist, and an existing file is overwritten. The return value is always Nothing.
    ''' </summary>
    Public Function Mim_GetInvoicePdfRequest(Uuid As String, fatno As String, giden As Boolean, efatura As Boolean) As String
        If efatura Then
            Dim request As RestRequest = SetHeaders("/einvoice.export", "application/json")

        Else
            Dim request As RestRequest = SetHeaders("/earchive.export", "application/json")
        End If

        ' The request variables declared inside the If branches go out of scope at End If. From
        ' here on, VB's case-insensitive name lookup resolves Request to the module field, which
        ' SetHeaders has just set to that same object.
        Request.Method = Method.POST
        Request.AddHeader("dev-code", developerCode)
        Request.AddHeader("Content-Type", "application/json")
        Dim body As String = "{" & vbLf &
                            "    ""uuid"": """ & Uuid & """," & vbLf &
                           "    ""type"": ""pdf""," & " " & vbLf &
                           "    ""include_queued"": true" & vbLf &
                            "}"
        Request.AddParameter("application/json", body, ParameterType.RequestBody)
        Dim response As IRestResponse = Client.Execute(Request)
        Dim pdfResp = New JavaScriptSerializer().Deserialize(Of iceaktarpdf)(response.Content)
        Dim data = Convert.FromBase64String(pdfResp.content)
        If giden Then
            File.WriteAllBytes(Application.StartupPath & "\Giden Faturalar\" & fatno & ".pdf", data)
        Else
            File.WriteAllBytes(Application.StartupPath & "\Gelen Faturalar\" & fatno & ".pdf", data)
        End If
        Return Nothing
    End Function
    ''' <summary>
    ''' HTML counterpart of Mim_GetInvoicePdfRequest: the same export call with type html, written
    ''' as fatno.html to the same folders.
    ''' </summary>
    Public Function Mim_GetInvoiceHTMLRequest(Uuid As String, fatno As String, giden As Boolean, efatura As Boolean) As String
        If efatura Then
            Dim request As RestRequest = SetHeaders("/einvoice.export", "application/json")

        Else
            Dim request As RestRequest = SetHeaders("/earchive.export", "application/json")
        End If
        Request.Method = Method.POST
        Request.AddHeader("dev-code", developerCode)
        Request.AddHeader("Content-Type", "application/json")
        Dim body As String = "{" & vbLf &
                            "    ""uuid"": """ & Uuid & """," & vbLf &
                           "    ""type"": ""html""," & " " & vbLf &
                           "    ""include_queued"": true" & vbLf &
                            "}"
        Request.AddParameter("application/json", body, ParameterType.RequestBody)
        Dim response As IRestResponse = Client.Execute(Request)
        Dim pdfResp = New JavaScriptSerializer().Deserialize(Of iceaktarpdf)(response.Content)
        Dim data = Convert.FromBase64String(pdfResp.content)
        If giden Then
            File.WriteAllBytes(Application.StartupPath & "\Giden Faturalar\" & fatno & ".html", data)
        Else
            File.WriteAllBytes(Application.StartupPath & "\Gelen Faturalar\" & fatno & ".html", data)
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Exports an e-despatch document as PDF into Giden Irsaliyeler or Gelen Irsaliyeler, chosen by
    ''' giden. The bytes go only to the file, and the function returns Nothing.
    ''' </summary>
    Public Function Mim_GetDespatchPdfRequestPDF(Uuid As String, fatno As String, giden As Boolean) As Byte()
        Dim request As RestRequest = SetHeaders("/edespatch.export", "application/json")
        request.Method = Method.POST
        request.AddHeader("dev-code", developerCode)
        request.AddHeader("Content-Type", "application/json")
        Dim body As String = "{" & vbLf &
                            "    ""uuid"": """ & Uuid & """," & vbLf &
                           "    ""type"": ""pdf""," & " " & vbLf &
                           "    ""include_queued"": true" & vbLf &
                            "}"
        request.AddParameter("application/json", body, ParameterType.RequestBody)
        Dim response As IRestResponse = Client.Execute(request)

        Dim pdfResp = New JavaScriptSerializer().Deserialize(Of iceaktarpdf)(response.Content)
        Dim data = Convert.FromBase64String(pdfResp.content)
        If giden Then
            File.WriteAllBytes(Application.StartupPath & "\Giden Irsaliyeler\" & fatno & ".pdf", data)
        Else
            File.WriteAllBytes(Application.StartupPath & "\Gelen Irsaliyeler\" & fatno & ".pdf", data)
        End If

        Return Nothing
    End Function
    ''' <summary>
    ''' HTML counterpart of the despatch export, written as fatno.html to the same folders.
    ''' </summary>
    Public Function Mim_GetDespatchPdfRequestHTML(Uuid As String, fatno As String, giden As Boolean) As Byte()
        Dim request As RestRequest = SetHeaders("/edespatch.export", "application/json")
        request.Method = Method.POST
        request.AddHeader("dev-code", developerCode)
        request.AddHeader("Content-Type", "application/json")
        Dim body As String = "{" & vbLf &
                            "    ""uuid"": """ & Uuid & """," & vbLf &
                           "    ""type"": ""html""," & " " & vbLf &
                           "    ""include_queued"": true" & vbLf &
                            "}"
        request.AddParameter("application/json", body, ParameterType.RequestBody)
        Dim response As IRestResponse = Client.Execute(request)

        Dim pdfResp = New JavaScriptSerializer().Deserialize(Of iceaktarpdf)(response.Content)
        Dim data = Convert.FromBase64String(pdfResp.content)
        If giden Then
            File.WriteAllBytes(Application.StartupPath & "\Giden Irsaliyeler\" & fatno & ".html", data)
        Else
            File.WriteAllBytes(Application.StartupPath & "\Gelen Irsaliyeler\" & fatno & ".html", data)
        End If

        Return Nothing
    End Function

    ''' <summary>
    ''' Reply of the export endpoints: content carries the Base64 document and content_type its
    ''' type.
    ''' </summary>
    Public Class iceaktarpdf

        Public Property content_type As String
        Public Property content As String
        Public Property in_queue As Boolean

    End Class

    ''' <summary>
    ''' Sums the tax of all lines of one transaction in TBL_SDFATURA, skipping lines whose Tur is
    ''' Indirim or whose F is not 0. A line's base is the unit price from
    ''' fn_satirBirimFiyat_TBL_SDFATURA times Miktar. For Vergi_Kodu 9015 the line adds base × Kdv /
    ''' 100 minus Vergi_Orani percent of that amount; otherwise it adds (base + Vergi_Tutari) × Kdv
    ''' / 100 plus Vergi_Tutari. Example: base 100, Kdv 20 and Vergi_Orani 50 give 10 with code
    ''' 9015; another code with Vergi_Tutari 5 gives 21 + 5 = 26.
    ''' </summary>
    Function FaturaToplamVergisi(ByVal IslemNo As String)
        Dim vergi As Double
        vergi = dbldegerParametreli_al("SELECT  Sum(case Vergi_Kodu  when '9015' then ((((dbo.[fn_satirBirimFiyat_TBL_SDFATURA] (sd.ID))*Miktar)*Kdv)/100)- " & vbCr &
" ((((((dbo.[fn_satirBirimFiyat_TBL_SDFATURA] (sd.ID))*Miktar)*Kdv)/100)*Vergi_Orani)/100)   " & vbCr &
" else " & vbCr &
" ((((dbo.[fn_satirBirimFiyat_TBL_SDFATURA] (sd.ID))*Miktar)+Vergi_Tutari)*Kdv)/100 " & vbCr &
" end +  case Vergi_Kodu  when '9015' then 0   else  Vergi_Tutari  end) as Vergi_Toplami  FROM TBL_SDFATURA sd  WHERE IslemNo=@IslemNo and Tur<>'Indirim' and F=0 group by IslemNo ", "Vergi_Toplami", "@IslemNo", IslemNo)

        Return vergi


    End Function
    ''' <summary>
    ''' Sums Vergi_Orani percent of each counted line's base × Kdv / 100, whatever its Vergi_Kodu;
    ''' base 100, Kdv 20 and Vergi_Orani 50 give 10. IslemNo is also selected, but only
    ''' Tevkifat_Toplami is read.
    ''' </summary>
    Function FaturaToplamTevkifati(ByVal IslemNo As String)
        Dim vtevkifat As Double

        vtevkifat = dbldegerParametreli_al(" SELECT IslemNo, " & vbCr &
                    " Sum( (((((dbo.[fn_satirBirimFiyat_TBL_SDFATURA] (sd.ID))*Miktar)*Kdv)/100)*Vergi_Orani)/100   " & vbCr &
                    " ) as Tevkifat_Toplami " & vbCr &
                    " FROM TBL_SDFATURA sd " & vbCr &
                    " WHERE IslemNo=@IslemNo and Tur<>'Indirim' and F=0 group by IslemNo ", "Tevkifat_Toplami", "@IslemNo", IslemNo)

        Return vtevkifat


    End Function

    ''' <summary>
    ''' Applies the FaturaToplamVergisi formula to the single line with this ID. It returns 0 when
    ''' the line is an Indirim line, has F other than 0 or does not exist.
    ''' </summary>
    Function SatirToplamVergi(ByVal ID As String)
        Dim vergi As Double

        vergi = dbldegerParametreli_al("SELECT  Sum(case Vergi_Kodu   when '9015' then ((((dbo.[fn_satirBirimFiyat_TBL_SDFATURA] (sd.ID))*Miktar)*Kdv)/100)- " & vbCr &
 " ((((((dbo.[fn_satirBirimFiyat_TBL_SDFATURA] (sd.ID))*Miktar)*Kdv)/100)*Vergi_Orani)/100)   " & vbCr &
 " else " & vbCr &
 " ((((dbo.[fn_satirBirimFiyat_TBL_SDFATURA] (sd.ID))*Miktar)+Vergi_Tutari)*Kdv)/100 " & vbCr &
 "end + case Vergi_Kodu  when '9015' then 0  else Vergi_Tutari  end) as Vergi_Toplami FROM TBL_SDFATURA sd WHERE ID=@ID and Tur<>'Indirim' and F=0 group by ID ", "Vergi_Toplami", "@ID", ID)

        Return vergi
    End Function
    ''' <summary>
    ''' Runs a query with one named parameter and returns the named column of the first row as a
    ''' Double. No row, a NULL, a non-numeric value and any exception all end as 0, because sonucdbl
    ''' starts at 0 and failed assignments are swallowed.
    ''' </summary>
    Private Function dbldegerParametreli_al(ByVal sql_str As String, ByVal alan_adi1 As String, ByVal parametre As String, ByVal deger As String) As Double
        Dim sonucdbl As Double
        Try
            Using cmd1 As New SqlClient.SqlCommand(sql_str, baglanti)
                cmd1.Parameters.AddWithValue(parametre, If(deger, ""))
                Using dr1 As SqlDataReader = cmd1.ExecuteReader()
                    If dr1.Read Then
                        sonucdbl = dr1.Item(alan_adi1).ToString()
                    Else
                        sonucdbl = 0.0
                    End If
                End Using
            End Using
        Catch ex As Exception
        End Try
        Return sonucdbl
    End Function
    ''' <summary>
    ''' Builds the next e-archive number from TBLEARSSERI. tarih is read with SQL Server style 104,
    ''' day.month.year. The chosen row has the latest start Tarih not after that day within the same
    ''' Yil, limited to Okc = 0 when okcserino is empty and to Okc = 1 with that serial otherwise.
    ''' The row's No is only read here, and easeriid receives its key. With no matching row the
    ''' function returns Nothing and easeriid is unchanged.
    ''' </summary>
    Function EarsivNo_Olustur(ByVal tarih As String, ByVal okcserino As String)
        Dim normalstr As String
        Dim sorgu As String

        If okcserino = "" Then
            sorgu = "SELECT * FROM TBLEARSSERI WHERE convert(datetime,@tarih,104) >=Tarih AND Yil=YEAR(convert(datetime,@tarih,104)) AND Okc=0 order by Tarih desc"

        Else
            sorgu = "SELECT * FROM TBLEARSSERI WHERE convert(datetime,@tarih,104) >=Tarih AND Yil=YEAR(convert(datetime,@tarih,104)) AND Okc=1 AND Okcserino=@okcserino order by Tarih desc"
        End If

        Dim cmd1 As New SqlClient.SqlCommand(sorgu, baglanti)
        cmd1.Connection = baglanti
        cmd1.CommandText = sorgu
        cmd1.Parameters.AddWithValue("@tarih", If(tarih, ""))
        cmd1.Parameters.AddWithValue("@okcserino", If(okcserino, ""))
        Using dr1 As SqlDataReader = cmd1.ExecuteReader()
        If dr1.Read Then
            easeriid = dr1.Item("Primary_Key")
            normalstr = (CInt(dr1.Item("No")) + 1)

            Dim stuff As String
            Dim desiredLength As Integer
            desiredLength = dr1.Item("Karakter")
            stuff = normalstr.ToString()
            ' The counter is padded so that Yil and the counter together fill Karakter characters.
            ' With a four-digit Yil, Karakter 13 and No 41, the next value 42 is padded to 9
            ' characters as 000000042, and the number is Seri, then Yil, then 000000042.
            stuff = stuff.PadLeft((desiredLength - Len(dr1.Item("Yil"))), "0")
            normalstr = dr1.Item("Seri").ToString() & dr1.Item("Yil") & stuff

        End If
        End Using
        Return normalstr
    End Function
    ''' <summary>
    ''' Builds e-invoice numbers from TBLEFATSERI the same way and stores the chosen row's key in
    ''' efseriid.
    ''' </summary>
    Function EFaturaNo_Olustur(ByVal tarih As String, ByVal okcserino As String)
        Dim normalstr As String
        Dim sorgu As String

        If okcserino = "" Then
            sorgu = "SELECT * FROM TBLEFATSERI WHERE convert(datetime,@tarih,104) >=Tarih AND Yil=YEAR(convert(datetime,@tarih,104)) AND Okc=0 order by Tarih desc"

        Else
            sorgu = "SELECT * FROM TBLEFATSERI WHERE convert(datetime,@tarih,104) >=Tarih AND Yil=YEAR(convert(datetime,@tarih,104)) AND Okc=1 AND Okcserino=@okcserino order by Tarih desc"
        End If

        Dim cmd1 As New SqlClient.SqlCommand(sorgu, baglanti)
        cmd1.Connection = baglanti
        cmd1.CommandText = sorgu
        cmd1.Parameters.AddWithValue("@tarih", If(tarih, ""))
        cmd1.Parameters.AddWithValue("@okcserino", If(okcserino, ""))
        Using dr1 As SqlDataReader = cmd1.ExecuteReader()
        If dr1.Read Then
            efseriid = dr1.Item("Primary_Key")
            normalstr = (CInt(dr1.Item("No")) + 1)

            Dim stuff As String
            Dim desiredLength As Integer
            desiredLength = dr1.Item("Karakter")
            stuff = normalstr.ToString()
            stuff = stuff.PadLeft((desiredLength - Len(dr1.Item("Yil"))), "0")
            normalstr = dr1.Item("Seri").ToString() & dr1.Item("Yil") & stuff

        End If
        End Using
        Return normalstr
    End Function
    ''' <summary>
    ''' Returns every TBLCRM row ordered by the PrimaryKey column, without the Kod filter used by
    ''' the getters above.
    ''' </summary>
    Function Lisansdt() As DataTable

        Dim cmd As New SqlClient.SqlCommand("SELECT * FROM TBLCRM ORDER BY PrimaryKey ASC", baglanti)
        Dim da As New SqlClient.SqlDataAdapter(cmd)
        Dim dt As New DataTable
        da.Fill(dt)
        Return dt
    End Function

End Module
