Imports System.Data.SqlClient
Imports System.Management
''' <summary>
''' Module members are shared across the whole project, so every helper below uses the single
''' connection held in baglanti.
''' </summary>
Module Module1
    Public datasource As String
    Public initialcatalog As String
    Public userid As String
    Public password As String
    ''' <summary>
    ''' Shared connection used by every query helper. Baglanti_Ac must open it first, and
    ''' Baglanti_Kapat closes it for all callers at once.
    ''' </summary>
    Public baglanti As New System.Data.SqlClient.SqlConnection


    ''' <summary>
    ''' Builds the connection string from the arguments and opens baglanti. Open fails on an already
    ''' open connection, and so does setting a new ConnectionString, so call Baglanti_Kapat before
    ''' calling this again.
    ''' </summary>
    Public Function Baglanti_Ac(ByVal datasource As String, ByVal initialcatalog As String, ByVal userid As String, ByVal password As String)
        datasource = datasource
        initialcatalog = initialcatalog
        userid = userid
        password = password

        Dim builder As New SqlConnectionStringBuilder()
        ' Contains is case-sensitive, so only the exact text "LocalDB" selects the file branch.
        ' Example: datasource "(LocalDB)\MSSQLLocalDB" with initialcatalog "Stok" attaches
        ' |DataDirectory|\vt\Stok.mdf with Windows authentication and ignores userid and password.
        If datasource.Contains("LocalDB") Then 'Eğer sunucu adında LocalDB geçiyorsa VT Mdf den bağlansın...
            builder.DataSource = datasource
            builder.AttachDBFilename = "|DataDirectory|\vt\" + initialcatalog + ".mdf"
            builder.IntegratedSecurity = True
            ' Multiple active result sets let several commands share the one baglanti while a
            ' reader is still open.
            builder.MultipleActiveResultSets = True
        Else 'Değilse Sunucumuzdan bağlansın...
            builder.DataSource = datasource
            builder.InitialCatalog = initialcatalog
            builder.PersistSecurityInfo = True
            builder.MultipleActiveResultSets = True
            builder.UserID = userid
            builder.Password = password
        End If
        baglanti.ConnectionString = builder.ConnectionString
        baglanti.Open()
    End Function
    Public Function Baglanti_Kapat()
        baglanti.Close()
    End Function

    ''' <summary>
    ''' Returns through sonuc1 the named column of the first row only, converted to Integer through
    ''' its text. With no row, a DBNull (whose text is empty) or any error, the result becomes 0.
    ''' Example: a value of 42 gives "42" and then 42.
    ''' </summary>
    Public Function anadeger_al(ByVal sql_str As String, ByVal alan_adi1 As String, bossa As Integer, ByRef sonuc1 As Integer)

        bossa = 0 'Gelen Bossa 0 ise bos donecek
        Try
            Dim Komut As SqlCommand = New SqlCommand(sql_str, baglanti)
            Komut.Connection = baglanti
            Komut.CommandText = (sql_str)
            Komut.ExecuteNonQuery()
            ' Using disposes the reader even when the conversion throws, so the connection stays
            ' free for the next command.
            Using reader As SqlDataReader = Komut.ExecuteReader
                If reader.Read() Then
                    sonuc1 = CInt(reader.Item(alan_adi1).ToString()) 'row 1
                Else
                    sonuc1 = bossa
                End If
            End Using
        Catch ex As Exception
            sonuc1 = bossa
        End Try


    End Function

    ''' <summary>
    ''' Follows the same pattern as anadeger_al but returns text. The fallback is the string "0",
    ''' produced by implicitly converting the 0 assigned to bossa.
    ''' </summary>
    Public Function strdeger_al(ByVal sql_str As String, ByVal alan_adi1 As String, bossa As String, ByRef sonuc1 As String)

        bossa = 0 'Gelen Bossa 0 ise bos donecek

        Try


            Dim Komut As SqlCommand = New SqlCommand(sql_str, baglanti)
            Komut.Connection = baglanti
            Komut.CommandText = (sql_str)
            Komut.ExecuteNonQuery()
            Dim reader As SqlDataReader
            reader = Komut.ExecuteReader
            If reader.Read() Then
                sonuc1 = reader.Item(alan_adi1).ToString()
            Else
                sonuc1 = bossa
            End If
            reader.Close()

        Catch ex As Exception
            sonuc1 = bossa
        End Try

    End Function

    ''' <summary>
    ''' Double version. The column text goes through CDbl, which follows the current culture's
    ''' decimal separator. No row or an error gives 0.
    ''' </summary>
    Public Function dbldeger_al(ByVal sql_str As String, ByVal alan_adi1 As String, bossa As Double, ByRef sonucdbl As Double)

        bossa = 0 'Gelen Bossa 0 ise bos donecek
        Try
            Dim Komut As SqlCommand = New SqlCommand(sql_str, baglanti)
            Komut.Connection = baglanti
            Komut.CommandText = (sql_str)
            Komut.ExecuteNonQuery()
            Dim reader As SqlDataReader
            reader = Komut.ExecuteReader
            If reader.Read() Then
                sonucdbl = CDbl(reader.Item(alan_adi1).ToString())

            Else
                sonucdbl = bossa
            End If
            reader.Close()
        Catch ex As Exception
            sonucdbl = bossa

            If baglanti.State = ConnectionState.Open Then
            End If
        End Try

    End Function
    ''' <summary>
    ''' Date version. With no row or on any error, sonucdbl becomes 31 December 9999.
    ''' </summary>
    Public Function datedeger_al(ByVal sql_str As String, ByVal alan_adi1 As String, bossa As Date, ByRef sonucdbl As Date)
        bossa = "9999-12-31"
        Try
            Dim Komut As SqlCommand = New SqlCommand(sql_str, baglanti)
            Komut.Connection = baglanti
            Komut.CommandText = (sql_str)
            Komut.ExecuteNonQuery()
            Dim reader As SqlDataReader
            reader = Komut.ExecuteReader
            If reader.Read() Then
                sonucdbl = CDate(reader.Item(alan_adi1).ToString()) 'row 1
            Else
                sonucdbl = bossa
            End If
            reader.Close()
        Catch ex As Exception
            sonucdbl = bossa
        End Try
    End Function

    ''' <summary>
    ''' Long version. No row gives 0, but the empty Catch leaves sonuc1 at whatever value the caller
    ''' passed in when the query or the conversion fails.
    ''' </summary>
    Public Function LNGdeger_al(ByVal sql_str As String, ByVal alan_adi1 As String, bossa As Integer, ByRef sonuc1 As Long)

        bossa = 0 'Gelen Bossa 0 ise bos donecek
        Try
            Dim Komut As SqlCommand = New SqlCommand(sql_str, baglanti)

            Komut.Connection = baglanti
            Komut.CommandText = (sql_str)
            Komut.ExecuteNonQuery()
            Dim reader As SqlDataReader
            reader = Komut.ExecuteReader
            If reader.Read() Then
                sonuc1 = CLng(reader.Item(alan_adi1).ToString()) 'row 1
            Else
                sonuc1 = bossa
            End If
            reader.Close()
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Scans every row of Form70.DataGridView2 and sets Sonuc to the Onay cell of each row whose
    ''' trimmed Kod matches. If several rows match, the last one wins; with no match, Sonuc keeps
    ''' its incoming value.
    ''' </summary>
    Public Function Yetki_Sorgula(ByVal Kod As String, ByRef Sonuc As Boolean)
        For Each satir As DataGridViewRow In Form70.DataGridView2.Rows
            If Trim(satir.Cells("Kod").Value) = Trim(Kod) Then
                Sonuc = satir.Cells("Onay").Value

            End If
        Next


    End Function

    ''' <summary>
    ''' Runs a statement and discards any exception, so the caller never learns that the statement
    ''' failed.
    ''' </summary>
    Public Function AnaSorgu_Calistir(ByVal sql_str As String)
        Try
            Dim Komut As SqlCommand = New SqlCommand(sql_str, baglanti)

            Komut.Connection = baglanti
            Komut.CommandText = (sql_str)
            Komut.ExecuteNonQuery()

        Catch ex As Exception
            'Sorgularda mümkünse hata olmasın
        End Try

    End Function

    ''' <summary>
    ''' Same as AnaSorgu_Calistir, but exceptions propagate to the caller.
    ''' </summary>
    Public Function Sorgu_Calistir(ByVal sql_str As String)
        Dim Komut As SqlCommand = New SqlCommand(sql_str, baglanti)

        Komut.Connection = baglanti
        Komut.CommandText = (sql_str)
        Komut.ExecuteNonQuery()
    End Function

    ''' <summary>
    ''' Fill opens baglanti itself if it is closed and restores that state afterwards, so the table
    ''' helpers work whether or not Baglanti_Ac has run.
    ''' </summary>
    Public Function Terminaller() As DataTable
        Dim komut As New SqlCommand("SELECT ID FROM TBLTERMINAL", baglanti)
        Dim da As New SqlDataAdapter(komut)
        Dim dt As New DataTable
        da.Fill(dt)
        Return dt
    End Function
    Public Function Lisansdt() As DataTable
        Dim komut As New SqlCommand("SELECT * FROM TBLCRM ORDER BY PrimaryKey ASC", baglanti)
        Dim da As New SqlDataAdapter(komut)
        Dim dt As New DataTable
        da.Fill(dt)
        Return dt
    End Function

    Public Function Sys_Databases() As DataTable
        ' Lists user databases by excluding the system databases and distribution.
        Dim komut As New SqlCommand("SELECT name FROM sys.databases where name not in ('master','tempdb','model','msdb','distribution')", baglanti)
        Dim da As New SqlDataAdapter(komut)
        Dim dt As New DataTable
        da.Fill(dt)
        Return dt
    End Function

    Public Function Traces() As DataTable
        ' Lists the newest trace first, by descending id.
        Dim komut As New SqlCommand("select * from sys.traces order by id desc", baglanti)
        Dim da As New SqlDataAdapter(komut)
        Dim dt As New DataTable
        da.Fill(dt)
        Return dt
    End Function

End Module
