' Creates and edits cash-box cards and shows a cash box's yearly totals. In new mode the load
' handler draws the next cash-box code, and the save button inserts the card plus a zero-amount
' opening transaction. In edit mode the save button renames the card and its transactions in one
' batch. The four numbering fields are shared between the load handler and the save button, and
' both use the same code series for the numbering calls. KasaToplamBilgisi separately fills the
' totals boxes from TBLKASAISL.
Imports System.Data.SqlClient
Public Class FrmKasaKarti
    ''' <summary>
    ''' Empty or unset means a new card is being created; otherwise it holds the existing code that
    ''' the edit-mode UPDATEs match on.
    ''' </summary>
    Public kasakodu As String
    ''' <summary>
    ''' Holds the MsgBox result so it can be compared with vbYes.
    ''' </summary>
    Private uyari As Integer

    ''' <summary>
    ''' Sums debit and credit for one cash box and branch, then copies the first grid row into the
    ''' totals boxes; the code reads row 0, so it expects the query to return a row.
    ''' </summary>
    Public Sub KasaToplamBilgisi()

        Dim bindingSource As BindingSource = New BindingSource()
        Dim data As DataSet = New DataSet()
        ' The year is concatenated as literal bounds (January 1 to December 31 of the current
        ' year), while branch and code are parameters. It counts only rows with F='0' and skips
        ' DEVIR (carry-over) rows. For example, Borc 1500 and Alacak 400 give KALAN 1100.
        Dim a As String = "SELECT SUM(Borc) AS Toplam_Borc, SUM(Alacak) AS Toplam_Alacak, SUM(Borc) - SUM(Alacak) AS KALAN, Kasa_Kodu, Sirket_Kodu, Kasa_Adi FROM TBLKASAISL WHERE F='0' AND ISLEM_TURU<>'DEVIR' AND   Sirket_Kodu = @Sirket_Kodu AND (Tarih BETWEEN '" & Now.Year & "-01-01' AND '" & Now.Year & "-12-31') AND Kasa_Kodu = @Kasa_Kodu GROUP BY Kasa_Kodu, Sirket_Kodu, Kasa_Adi"
        Dim komut2 As New SqlCommand(a, baglanti)
        komut2.Parameters.AddWithValue("@Sirket_Kodu", TextBox5.Text)
        komut2.Parameters.AddWithValue("@Kasa_Kodu", TextBox1.Text)
        Dim da As New SqlDataAdapter(komut2)
        da.Fill(data, "primktop")
        bindingSource.DataSource = data.Tables("primktop")
        DataGridView1.DataSource = bindingSource
        ' TextBox5 supplied the branch parameter above and is overwritten here with the debit
        ' total.
        TextBox5.Text = DataGridView1.Item("Toplam_Borc", 0).Value
        TextBox8.Text = DataGridView1.Item("Toplam_Alacak", 0).Value
        TextBox10.Text = DataGridView1.Item("KALAN", 0).Value

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        ' An empty kasakodu selects insert mode; anything else selects the edit path with
        ' confirmation.
        If kasakodu = "" Then
            ' Kur_Turu is stored empty and Kullanım as '1'; both timestamps come from the server
            ' clock.
            Dim a As String = "INSERT INTO [TBLKASA] ([Kasa_Kodu] ,[Kasa_Adi],[Aciklama] ,[Adres],[Doviz_Turu],[Kur_Turu],[Kullanım],Sirket_Kodu,Focus,Kullanici,KayitTarihi,OlusturulmaTarihi) VALUES (@Kasa_Kodu,@Kasa_Adi,@Aciklama,@Adres,@Doviz_Turu,'','1',@Sirket_Kodu,@Focus,@Kullanici,GETDATE(),GETDATE())"
            Dim data As DataSet = New DataSet()
            Dim komut As New SqlCommand(a, baglanti)
            komut.Parameters.AddWithValue("@Kasa_Kodu", TextBox1.Text)
            komut.Parameters.AddWithValue("@Kasa_Adi", TextBox2.Text)
            komut.Parameters.AddWithValue("@Aciklama", TextBox3.Text)
            komut.Parameters.AddWithValue("@Adres", TextBox4.Text)
            komut.Parameters.AddWithValue("@Doviz_Turu", CBoxDovizTuru.Text)
            komut.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
            ' CStr stores the checkbox as the text "True" or "False".
            komut.Parameters.AddWithValue("@Focus", CStr(CheckBox1.Checked))
            komut.Parameters.AddWithValue("@Kullanici", FrmGiris.TxtKullaniciAdi.Text)
            Dim da As New SqlDataAdapter(komut)
            komut.ExecuteNonQuery()

            ' Draws the next transaction document number for the branch into the shared series
            ' fields; the same parts are passed back to Numara_Kaydet only after the opening row
            ' is inserted.
            Numara_Getir("KASA ISLEM NO", FrmGiris.txtsubekodu.Text, seri, kod1, ayrac, kod2)
            Dim Belgeseri As String = seri & kod1 & ayrac & kod2

            Dim qr = "INSERT INTO [TBLKASAISL]            " &
                 "([Tarih]          ,[Islem_No]         ,[Belge_No]        ,[Islem_Turu]       ,[Aciklama]      ,[K_Farki_D_Turu]     ," &
                 "[Borc]    ,[Alacak]   ,[Tutar]  ,[Islem_Aciklamasi]  ,[Kasa_Kodu]  ,[Kasa_Adi]  ,[Sirket_Kodu]  ,[F]  ,[Kullanici]  ,[KayitTarihi])   VALUES         " &
                 "(@Tarih       ,@Islem_No      ,@Belge_No     ,@Islem_Turu    ,@Aciklama   ,@K_Farki_D_Turu  ,@Borc         ,@Alacak        ,@Tutar       ,@Islem_Aciklamasi      ,@Kasa_Kodu     ,@Kasa_Adi    ,@Sirket_Kodu   ,@F   ,@Kullanici   ,@KayitTarihi) "
            Dim komut2 As SqlCommand
            komut2 = New SqlCommand(qr, baglanti)
            ' The formatted string drops the time of day, so the transaction date is midnight
            ' today, while KayitTarihi keeps the full current time.
            komut2.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = Format(Now, "yyyy-MM-dd")
            komut2.Parameters.Add("@Islem_No", SqlDbType.VarChar, 50).Value = IslemNoGetir()
            komut2.Parameters.Add("@Belge_No", SqlDbType.VarChar, 50).Value = Belgeseri
            komut2.Parameters.Add("@Islem_Turu", SqlDbType.VarChar, 50).Value = "Acılıs"
            komut2.Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = "Yeni Kasa Acılısı"
            komut2.Parameters.Add("@K_Farki_D_Turu", SqlDbType.VarChar, 50).Value = ""
            ' The opening row carries zero debit, credit and amount, so it adds nothing to the
            ' sums in KasaToplamBilgisi.
            komut2.Parameters.Add("@Borc", SqlDbType.Money).Value = 0
            komut2.Parameters.Add("@Alacak", SqlDbType.Money).Value = 0
            komut2.Parameters.Add("@Tutar", SqlDbType.Money).Value = 0
            komut2.Parameters.Add("@Islem_Aciklamasi", SqlDbType.VarChar, 250).Value = "Yeni Kasa Acılısı"
            komut2.Parameters.Add("@Kasa_Kodu", SqlDbType.VarChar, 50).Value = TextBox1.Text
            komut2.Parameters.Add("@Kasa_Adi", SqlDbType.VarChar, 250).Value = TextBox2.Text
            komut2.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
            komut2.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
            komut2.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
            komut2.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now
            komut2.CommandType = CommandType.Text
            komut2.ExecuteNonQuery()
            Numara_Kaydet(seri, kod1, ayrac, kod2, "KASA ISLEM NO", FrmGiris.txtsubekodu.Text)
        Else
            uyari = MsgBox("Kasa Bilgileri Düzeltilecektir. Devam Edilsin Mi?", vbYesNo, "Kasa Düzeltme")
            If uyari = vbYes Then

                ' The batch runs two statements: the card update, then the update that moves every
                ' transaction row to the new code and name. Both match on the old code and the
                ' login branch, so renaming a code keeps its history attached.
                Dim a As String = "UPDATE [TBLKASA]   SET [Kasa_Kodu] = @Kasa_Kodu,[Kasa_Adi] = @Kasa_Adi,[Aciklama] = @Aciklama ,[Focus] = @Focus , Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE [Kasa_Kodu]=@Eski_Kasa_Kodu And [Sirket_Kodu]=@Sirket_Kodu  UPDATE [TBLKASAISL] SET [Kasa_Kodu] = @Kasa_Kodu ,[Kasa_Adi] = @Kasa_Adi WHERE [Kasa_Kodu] =@Eski_Kasa_Kodu AND [Sirket_Kodu] = @Sirket_Kodu"
                Dim data As DataSet = New DataSet()
                Dim komut As New SqlCommand(a, baglanti)
                komut.Parameters.AddWithValue("@Kasa_Kodu", TextBox1.Text)
                komut.Parameters.AddWithValue("@Kasa_Adi", TextBox2.Text)
                komut.Parameters.AddWithValue("@Aciklama", TextBox3.Text)
                komut.Parameters.AddWithValue("@Focus", CStr(CheckBox1.Checked))
                komut.Parameters.AddWithValue("@Kullanici", FrmGiris.TxtKullaniciAdi.Text)
                komut.Parameters.AddWithValue("@Eski_Kasa_Kodu", kasakodu)
                komut.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
                Dim da As New SqlDataAdapter(komut)
                komut.ExecuteNonQuery()
            End If
        End If
        ' These steps run in every case, including when the user answers No. The list form is
        ' refreshed and this form closes without saving.
        TextBox1.Clear()
        TextBox2.Clear()
        TextBox3.Clear()
        TextBox4.Clear()
        FrmKasalar.Yenile()
        Me.Close()

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub TextBox1_GotFocus(sender As Object, e As EventArgs) Handles TextBox1.GotFocus
        Label1.ForeColor = Color.Blue
        TextBox1.BackColor = Color.LightYellow
    End Sub

    Private Sub TextBox1_LostFocus(sender As Object, e As EventArgs) Handles TextBox1.LostFocus
        Label1.ForeColor = Color.Black
        TextBox1.BackColor = Color.White
    End Sub

    Private Sub TextBox2_GotFocus(sender As Object, e As EventArgs) Handles TextBox2.GotFocus
        Label2.ForeColor = Color.Blue
        TextBox2.BackColor = Color.LightYellow
    End Sub

    Private Sub TextBox2_LostFocus(sender As Object, e As EventArgs) Handles TextBox2.LostFocus
        Label2.ForeColor = Color.Black
        TextBox2.BackColor = Color.White
    End Sub

    Private Sub TextBox3_GotFocus(sender As Object, e As EventArgs) Handles TextBox3.GotFocus
        Label3.ForeColor = Color.Blue
        TextBox3.BackColor = Color.LightYellow
    End Sub

    Private Sub TextBox3_LostFocus(sender As Object, e As EventArgs) Handles TextBox3.LostFocus
        Label3.ForeColor = Color.Black
        TextBox3.BackColor = Color.White
    End Sub

    Private Sub TextBox4_GotFocus(sender As Object, e As EventArgs) Handles TextBox4.GotFocus
        Label4.ForeColor = Color.Blue
        TextBox4.BackColor = Color.LightYellow
    End Sub

    Private Sub TextBox4_LostFocus(sender As Object, e As EventArgs) Handles TextBox4.LostFocus
        Label4.ForeColor = Color.Black
        TextBox4.BackColor = Color.White
    End Sub
    Private Sub FrmKasaKarti_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

    End Sub
    ''' <summary>
    ''' Code-series parts filled through the numbering calls, combined as seri &amp; kod1 &amp;
    ''' ayrac &amp; kod2.
    ''' </summary>
    Dim seri As String
    Dim kod1 As String
    Dim ayrac As String
    Dim kod2 As String
    ''' <summary>
    ''' In new mode this draws a cash-box code and records it at once, before the user saves. It
    ''' then fills the currency list, which shows Sembol and uses Tur_1 as the value. Edit mode
    ''' leaves every field as the caller set it.
    ''' </summary>
    Private Sub FrmKasaKarti_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If kasakodu = "" Then

            Button1.Visible = True
            Numara_Getir("KASA KODU", FrmGiris.txtsubekodu.Text, seri, kod1, ayrac, kod2)
            ' The code is recorded at once, so closing the form without saving still uses up that
            ' code.
            Numara_Kaydet(seri, kod1, ayrac, kod2, "KASA KODU", FrmGiris.txtsubekodu.Text)
            TextBox1.Text = seri & kod1 & ayrac & kod2
            CBoxDovizTuru.DataSource = Dovizler()
            CBoxDovizTuru.DisplayMember = "Sembol"
            CBoxDovizTuru.ValueMember = "Tur_1"
        End If
    End Sub

    ''' <summary>
    ''' Paints a 1-based row number in each row header of DataGridView2.
    ''' </summary>
    Private Sub DataGridView2_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridView2.CellPainting
        ' Sadece satır başlıklarına yapılan yazım
        If e.ColumnIndex = -1 AndAlso e.RowIndex > -1 AndAlso e.RowIndex < Me.DataGridView2.Rows.Count Then
            ' Stringe aktarıyoruz.
            Dim RTS As String = (e.RowIndex + 1).ToString()
            ' The text is right-aligned in the header and centered vertically: x equals the header
            ' width minus the text width, and y equals the cell top plus half the height
            ' difference.
            Dim RSize As SizeF = e.Graphics.MeasureString(RTS, Me.DataGridView2.Font)
            Dim yazdir As New PointF(e.CellBounds.Width - RSize.Width, e.CellBounds.Y + (e.CellBounds.Height / 2 - RSize.Height / 2))
            ' Satır başlığı çizim
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            e.Graphics.DrawString(RTS, Me.DataGridView2.Font, Brushes.Black, yazdir)
            e.Handled = True
        End If

    End Sub

End Class
