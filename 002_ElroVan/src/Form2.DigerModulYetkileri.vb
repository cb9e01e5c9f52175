' Fills the permissions grid DataGridYetkiler with code-and-description rows for several optional
' modules, one method per module, and keeps the Onay box of the row with code 2700 ticked. Each
' method adds rows with Rows.Insert(0, 1) and then writes into the new row 0, so every row lands
' above whatever is already in the grid. For that reason each method writes its codes from highest
' to lowest, which leaves the module's header row on top of its own block. A block added by a
' later call sits above the blocks from earlier calls. The two grid event handlers work with the
' "2700" code that OKC writes.
Option Strict Off
Option Explicit On

Imports System.Management
Imports System.Data.SqlClient
Imports System.Math
Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds the six blue rows 2100–2105. Because each insert goes to index 0, writing 2105 first
    ''' and 2100 last leaves the grid reading 2100, 2101, … 2105 from the top. The unindented "Oto
    ''' Servis" header ends up above its five indented sub-items.
    ''' </summary>
    Public Sub OTOSERVIS()

        ' Insert(0, 1) adds one blank row at index 0, so the Item(..., 0) and Rows(0) calls that
        ' follow address this new row and not a row added earlier.
        Me.DataGridYetkiler.Rows.Insert(0, 1)
        Me.DataGridYetkiler.Item("Kod", 0).Value = "2105"
        ' The two leading spaces mark a sub-item; header rows such as "Oto Servis" carry no
        ' indent.
        Me.DataGridYetkiler.Item("Aciklama", 0).Value = "  Kar Raporu"
        Me.DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.Blue

        Me.DataGridYetkiler.Rows.Insert(0, 1)
        Me.DataGridYetkiler.Item("Kod", 0).Value = "2104"
        Me.DataGridYetkiler.Item("Aciklama", 0).Value = "  Oto Servis Raporları"
        Me.DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.Blue

        Me.DataGridYetkiler.Rows.Insert(0, 1)
        Me.DataGridYetkiler.Item("Kod", 0).Value = "2103"
        Me.DataGridYetkiler.Item("Aciklama", 0).Value = "  Sipariş Fiş İptal"
        Me.DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.Blue

        Me.DataGridYetkiler.Rows.Insert(0, 1)
        Me.DataGridYetkiler.Item("Kod", 0).Value = "2102"
        Me.DataGridYetkiler.Item("Aciklama", 0).Value = "  Araç Kartı"
        Me.DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.Blue

        Me.DataGridYetkiler.Rows.Insert(0, 1)
        Me.DataGridYetkiler.Item("Kod", 0).Value = "2101"
        Me.DataGridYetkiler.Item("Aciklama", 0).Value = "  Servis Fişleri"
        Me.DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.Blue

        Me.DataGridYetkiler.Rows.Insert(0, 1)
        ' Written last, so this header is left at the top of the block.
        Me.DataGridYetkiler.Item("Kod", 0).Value = "2100"
        Me.DataGridYetkiler.Item("Aciklama", 0).Value = "Oto Servis"
        Me.DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.Blue


    End Sub
    ''' <summary>
    ''' Adds the twelve blue rows 2300–2311 in the same descending pattern. For example, once 2302
    ''' is inserted, rows 2302…2311 already sit in ascending order, and 2301 and then 2300 are
    ''' pushed in above them.
    ''' </summary>
    Public Sub MEDIKAL()

        Me.DataGridYetkiler.Rows.Insert(0, 1)
        Me.DataGridYetkiler.Item("Kod", 0).Value = "2311"
        Me.DataGridYetkiler.Item("Aciklama", 0).Value = "  Acenta Raporu"
        Me.DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.Blue

        Me.DataGridYetkiler.Rows.Insert(0, 1)
        Me.DataGridYetkiler.Item("Kod", 0).Value = "2310"
        Me.DataGridYetkiler.Item("Aciklama", 0).Value = "  Genel Durum Raporu"
        Me.DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.Blue

        Me.DataGridYetkiler.Rows.Insert(0, 1)
        Me.DataGridYetkiler.Item("Kod", 0).Value = "2309"
        Me.DataGridYetkiler.Item("Aciklama", 0).Value = "  Detaylı Muayene Raporu"
        Me.DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.Blue

        Me.DataGridYetkiler.Rows.Insert(0, 1)
        Me.DataGridYetkiler.Item("Kod", 0).Value = "2308"
        Me.DataGridYetkiler.Item("Aciklama", 0).Value = "  Muayene Raporu"
        Me.DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.Blue

        Me.DataGridYetkiler.Rows.Insert(0, 1)
        Me.DataGridYetkiler.Item("Kod", 0).Value = "2307"
        Me.DataGridYetkiler.Item("Aciklama", 0).Value = "  Parametreler"
        Me.DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.Blue

        Me.DataGridYetkiler.Rows.Insert(0, 1)
        Me.DataGridYetkiler.Item("Kod", 0).Value = "2306"
        Me.DataGridYetkiler.Item("Aciklama", 0).Value = "  Muayene Fiş Iptal"
        Me.DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.Blue

        Me.DataGridYetkiler.Rows.Insert(0, 1)
        Me.DataGridYetkiler.Item("Kod", 0).Value = "2305"
        Me.DataGridYetkiler.Item("Aciklama", 0).Value = "  Doktor Hakediş Hesaplama"
        Me.DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.Blue

        Me.DataGridYetkiler.Rows.Insert(0, 1)
        Me.DataGridYetkiler.Item("Kod", 0).Value = "2304"
        Me.DataGridYetkiler.Item("Aciklama", 0).Value = "  Acenta Kartı"
        Me.DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.Blue

        Me.DataGridYetkiler.Rows.Insert(0, 1)
        Me.DataGridYetkiler.Item("Kod", 0).Value = "2303"
        Me.DataGridYetkiler.Item("Aciklama", 0).Value = "  Hasta Kartı"
        Me.DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.Blue

        Me.DataGridYetkiler.Rows.Insert(0, 1)
        Me.DataGridYetkiler.Item("Kod", 0).Value = "2302"
        Me.DataGridYetkiler.Item("Aciklama", 0).Value = "  Doktor Kartı"
        Me.DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.Blue

        Me.DataGridYetkiler.Rows.Insert(0, 1)
        Me.DataGridYetkiler.Item("Kod", 0).Value = "2301"
        Me.DataGridYetkiler.Item("Aciklama", 0).Value = "  Muayene Fişleri"
        Me.DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.Blue


        ' The unindented header is inserted last, putting "Medikal" above the eleven indented
        ' sub-items.
        Me.DataGridYetkiler.Rows.Insert(0, 1)
        Me.DataGridYetkiler.Item("Kod", 0).Value = "2300"
        Me.DataGridYetkiler.Item("Aciklama", 0).Value = "Medikal"
        Me.DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.Blue


    End Sub
    ''' <summary>
    ''' Adds the four rows 1600–1603, each styled with BlanchedAlmond text and a bold Tahoma 8 font.
    ''' None of these rows is indented, so the "Rest-Borsa" header stands apart only by being the
    ''' topmost row of the block.
    ''' </summary>
    Public Sub REST_BORSA()

        Me.DataGridYetkiler.Rows.Insert(0, 1)
        Me.DataGridYetkiler.Item("Kod", 0).Value = "1603"
        Me.DataGridYetkiler.Item("Aciklama", 0).Value = "Borsa Ekran Ayarları"
        Me.DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.BlanchedAlmond
        ' The font is set through the row's DefaultCellStyle, so it changes only this row and
        ' leaves other rows' styles as they are.
        Me.DataGridYetkiler.Rows(0).DefaultCellStyle.Font = New Font("Tahoma", 8, FontStyle.Bold)


        Me.DataGridYetkiler.Rows.Insert(0, 1)
        Me.DataGridYetkiler.Item("Kod", 0).Value = "1602"
        Me.DataGridYetkiler.Item("Aciklama", 0).Value = "Borsa Ayarları"
        Me.DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.BlanchedAlmond
        Me.DataGridYetkiler.Rows(0).DefaultCellStyle.Font = New Font("Tahoma", 8, FontStyle.Bold)


        Me.DataGridYetkiler.Rows.Insert(0, 1)
        Me.DataGridYetkiler.Item("Kod", 0).Value = "1601"
        Me.DataGridYetkiler.Item("Aciklama", 0).Value = "Borsa Ürünlerinin Satılması"
        Me.DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.BlanchedAlmond
        Me.DataGridYetkiler.Rows(0).DefaultCellStyle.Font = New Font("Tahoma", 8, FontStyle.Bold)


        Me.DataGridYetkiler.Rows.Insert(0, 1)
        Me.DataGridYetkiler.Item("Kod", 0).Value = "1600"
        Me.DataGridYetkiler.Item("Aciklama", 0).Value = "Rest-Borsa"
        Me.DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.BlanchedAlmond
        Me.DataGridYetkiler.Rows(0).DefaultCellStyle.Font = New Font("Tahoma", 8, FontStyle.Bold)

    End Sub

    ''' <summary>
    ''' Adds a single black, bold header row with code 1700 and no sub-items; the next three methods
    ''' follow the same one-row pattern with their own codes.
    ''' </summary>
    Public Sub YEDIEMIN()

        Me.DataGridYetkiler.Rows.Insert(0, 1)
        Me.DataGridYetkiler.Item("Kod", 0).Value = "1700"
        Me.DataGridYetkiler.Item("Aciklama", 0).Value = "YediEmin"
        Me.DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.Black
        Me.DataGridYetkiler.Rows(0).DefaultCellStyle.Font = New Font("Tahoma", 8, FontStyle.Bold)


    End Sub
    ''' <summary>
    ''' Same one-row pattern, using code 2400.
    ''' </summary>
    Public Sub E_SMM()

        Me.DataGridYetkiler.Rows.Insert(0, 1)
        Me.DataGridYetkiler.Item("Kod", 0).Value = "2400"
        Me.DataGridYetkiler.Item("Aciklama", 0).Value = "E-SMM"
        Me.DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.Black
        Me.DataGridYetkiler.Rows(0).DefaultCellStyle.Font = New Font("Tahoma", 8, FontStyle.Bold)


    End Sub
    ''' <summary>
    ''' Same one-row pattern, using code 2500.
    ''' </summary>
    Public Sub GELENFATURA()

        Me.DataGridYetkiler.Rows.Insert(0, 1)
        Me.DataGridYetkiler.Item("Kod", 0).Value = "2500"
        Me.DataGridYetkiler.Item("Aciklama", 0).Value = "GELEN FATURA"
        Me.DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.Black
        Me.DataGridYetkiler.Rows(0).DefaultCellStyle.Font = New Font("Tahoma", 8, FontStyle.Bold)


    End Sub
    ''' <summary>
    ''' Same one-row pattern, using code 2600.
    ''' </summary>
    Public Sub SERILOT()

        Me.DataGridYetkiler.Rows.Insert(0, 1)
        Me.DataGridYetkiler.Item("Kod", 0).Value = "2600"
        Me.DataGridYetkiler.Item("Aciklama", 0).Value = "SERI LOT"
        Me.DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.Black
        Me.DataGridYetkiler.Rows(0).DefaultCellStyle.Font = New Font("Tahoma", 8, FontStyle.Bold)

    End Sub
    ''' <summary>
    ''' Adds the single row 2700 like the methods above, and also ticks its Onay cell.
    ''' </summary>
    Public Sub OKC()

        Me.DataGridYetkiler.Rows.Insert(0, 1)
        Me.DataGridYetkiler.Item("Kod", 0).Value = "2700"
        Me.DataGridYetkiler.Item("Aciklama", 0).Value = "OKC"
        Me.DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.Black
        Me.DataGridYetkiler.Rows(0).DefaultCellStyle.Font = New Font("Tahoma", 8, FontStyle.Bold)
        ' Onay is ticked here when the row is created. The two handlers below tick it again after
        ' a click or an edit in this row, so the box stays set.
        Me.DataGridYetkiler.Item("Onay", 0).Value = True

    End Sub

    ''' <summary>
    ''' Finds the affected row through the grid's current cell, not through e, and acts only when
    ''' that row's code is 2700.
    ''' </summary>
    Private Sub DataGridYetkiler_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridYetkiler.CellClick

        ' Option Strict Off allows the Object-typed cell value to be compared directly with the
        ' string "2700". Rows with any other code are left untouched, so their Onay boxes can be
        ' changed freely.
        If Me.DataGridYetkiler.Item("Kod", Me.DataGridYetkiler.CurrentCell.RowIndex).Value = "2700" Then

            Me.DataGridYetkiler.Item("Onay", Me.DataGridYetkiler.CurrentCell.RowIndex).Value = True


        End If

    End Sub

    ''' <summary>
    ''' Runs when editing of a cell ends. If the user cleared Onay on the 2700 row, this sets it
    ''' back to True, matching the click handler above.
    ''' </summary>
    Private Sub DataGridYetkiler_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridYetkiler.CellEndEdit

        If Me.DataGridYetkiler.Item("Kod", Me.DataGridYetkiler.CurrentCell.RowIndex).Value = "2700" Then

            Me.DataGridYetkiler.Item("Onay", Me.DataGridYetkiler.CurrentCell.RowIndex).Value = True


        End If

    End Sub

End Class
