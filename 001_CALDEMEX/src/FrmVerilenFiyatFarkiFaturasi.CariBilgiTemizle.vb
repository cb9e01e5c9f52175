' Resets the customer-information inputs on this form by clearing every listed text box,
' unchecking CheckSahisSirketi and blanking the CBoxSenaryo text.
Imports FastReport
Imports FastReport.Export.Pdf
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Xml.Serialization
Imports System.Web.Script.Serialization
Imports Ionic.Zip

Partial Public Class FrmVerilenFiyatFarkiFaturasi
    Inherits System.Windows.Forms.Form


    Sub CariBilgiFormuTemizle()
        TextBox32.Clear()

        ' CheckedChanged fires here only if the box was checked beforehand.
        CheckSahisSirketi.Checked = False
        TxtVdNo.Clear()
        TxtAd.Clear()
        TxtSoyad.Clear()
        TxtIl.Clear()
        TxtIlce.Clear()
        TxtUlke.Clear()
        TxtPostaKodu.Clear()
        TxtTelefon.Clear()
        TxtUnvan.Clear()
        TxtAdres.Clear()
        TxtFax.Clear()
        TxtEPosta.Clear()
        TxtWebSite.Clear()
        TxtVergiDairesi.Clear()

        ' Assigning Text leaves the combo box's item list untouched.
        CBoxSenaryo.Text = ""

    End Sub

End Class
