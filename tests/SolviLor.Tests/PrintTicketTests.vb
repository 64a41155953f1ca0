' 004's printing jobs through Print_ticket: a receipt and item stickers printed through the Crystal
' Reports stand-in, read back from its spool folder, and the KSA QR the receipt carries.
Imports System.Data.SqlClient
Imports System.Drawing
Imports SolviLor

Public Class PrintTicketTests
    Implements IDisposable, IClassFixture(Of CupsPrinter)

    Private ReadOnly Cashier As String

    ''' <summary>
    ''' Each test instance gets its own spool folder under the temp path. A random suffix keeps runs
    ''' and instances from reading each other's printed copies.
    ''' </summary>
    Private ReadOnly Spool As String = Path.Combine(Path.GetTempPath(), "solvilor-test-" & Guid.NewGuid().ToString("N"))

    Public Sub New(printer As CupsPrinter)
        ' Receipts go to the queue the shared CupsPrinter fixture added under its random name.
        ' Printed(Cashier) then reads the spool file named after that queue.
        Cashier = printer.Name
        ' Printing goes to this test's own spool folder; the rundll32 stand-in that switches the
        ' default printer is found on PATH.
        Environment.SetEnvironmentVariable("REPORT_SPOOL", Spool)
        ' Walks up from the test output folder to the folder holding suite.slnx, the same marker
        ' SqlStandIn.RepoRoot looks for.
        Dim root = New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        Do Until File.Exists(Path.Combine(root.FullName, "suite.slnx"))
            root = root.Parent
        Loop
        Dim printui = Path.Combine(root.FullName, "stubs", "PrintUI", "bin", "Debug", "net48")
        ' Prepending puts the PrintUI stub ahead of every other PATH entry, so it is the one
        ' found. Like REPORT_SPOOL, the change affects the whole test process.
        Environment.SetEnvironmentVariable("PATH", printui & Path.PathSeparator & Environment.GetEnvironmentVariable("PATH"))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' A test that never printed leaves no spool folder, hence the existence check.
        If Directory.Exists(Spool) Then Directory.Delete(Spool, True)
    End Sub

    ''' <summary>One order: header row, lines (tran), company and branch address rows.</summary>
    Private Shared Function Order(Optional stamp As String = "2024-03-05 14:00:00", Optional amount As Double = 115.5, Optional vat As Double = 15.07) As DataSet
        Dim ds As New DataSet
        Dim h = ds.Tables.Add("order")
        h.Columns.Add("job_order_id", GetType(Integer))
        h.Columns.Add("stamp", GetType(String))
        h.Columns.Add("job_order_amt", GetType(Double))
        h.Columns.Add("vat_amt", GetType(Double))
        h.Rows.Add(41, stamp, amount, vat)
        Dim t = ds.Tables.Add("tran")
        t.Columns.Add("job_order_tran_id", GetType(Integer))
        t.Columns.Add("job_order_tran_type_id", GetType(Integer))
        t.Columns.Add("item_master_en_name", GetType(String))
        t.Columns.Add("qty", GetType(Double))
        t.Columns.Add("stickered", GetType(Boolean))
        t.Rows.Add(1, 1, "Falafel wrap", 2, False)
        t.Rows.Add(2, 1, "Mint tea", 1, False)
        t.Rows.Add(3, 1, "Lentil soup", 1, True)
        t.Rows.Add(4, 2, "Extra sauce", 1, False)
        Return ds
    End Function

    Private Shared Function Company(ksa_qr As Boolean) As DataTable
        Dim c As New DataTable("company")
        c.Columns.Add("company_master_en_name", GetType(String))
        c.Columns.Add("vat_trn", GetType(String))
        c.Columns.Add("ksa_qr", GetType(Boolean))
        c.Rows.Add("Contoso Foods", "300000000000003", ksa_qr)
        Return c
    End Function

    Private Shared Function Branch() As DataTable
        Dim b As New DataTable("branch")
        b.Columns.Add("branch_master_en_name", GetType(String))
        b.Rows.Add("Riyadh Olaya")
        Return b
    End Function

    ''' <summary>The copies printed to one printer, as the stand-in's spool file holds them.</summary>
    Private Function Printed(printer As String) As String()
        Return File.ReadAllText(Path.Combine(Spool, printer & ".txt")).Split({ChrW(12)}, StringSplitOptions.RemoveEmptyEntries).
            Where(Function(p) p.Trim() <> "").ToArray()
    End Function

    <Fact>
    Public Sub PrintReceiptPrintsEachCopyWithTheOrderAndItsParameters()
        ' The 3 is the currency decimals, which the receipt must show as "curr_dec = 3".
        Dim pt As New Print_ticket(Order(), "Receipt", Company(False), Branch(), 3, Cashier)
        pt.receipt_printer_design_id = 2

        Assert.True(pt.print_receipt(2))
        ' The default printer switched to the cashier printer is put back.
        Assert.Equal(New Printing.PrinterSettings().PrinterName, File.ReadAllText(Path.Combine(Spool, ".default-printer")))

        Dim copies = Printed(Cashier)
        ' The argument 2 passed to print_receipt is expected to print exactly two copies to the
        ' cashier queue.
        Assert.Equal(2, copies.Length)
        Dim receipt = copies(0)
        Assert.Contains("Report: receipt.rpt", receipt)
        Assert.Contains("curr_dec = 3", receipt)
        Assert.Contains("header = Receipt", receipt)
        Assert.Contains("41 | 2024-03-05 14:00:00 | 115.5 | 15.07", receipt)
        Assert.Contains("1 | 1 | Falafel wrap | 2 | False", receipt)
        ' Company() names its table "company", yet the printed report must list it as
        ' companyaddress with its single row.
        Assert.Contains("Table companyaddress (1 rows)", receipt)
        Assert.Contains("Contoso Foods | 300000000000003 | False", receipt)
        Assert.Contains("Riyadh Olaya", receipt)
    End Sub

    <Fact>
    Public Sub PrintStickerPrintsOneStickerPerUnitAndMarksTheLinesStickered()
        Using sql As New SqlStandIn()
            Using cn As New SqlConnection(sql.ConnectionString())
                cn.Open()
                Call New SqlCommand("create database pos", cn).ExecuteNonQuery()
            End Using
            Dim db As New SqlConnection(sql.ConnectionString("pos"))
            db.Open()
            Call New SqlCommand("create table pos_job_order_tran (job_order_tran_id int, job_order_id int, stickered bit);" &
                                "insert into pos_job_order_tran values (1, 41, 0), (2, 41, 0), (3, 41, 1), (4, 41, 0), (1, 42, 0)", db).ExecuteNonQuery()
            Dim pt As New Print_ticket(Order(), "Sticker", Company(False), Branch(), 3, Cashier)

            pt.Print_Sticker(db, "Sticker Printer")
            Assert.Equal(New Printing.PrinterSettings().PrinterName, File.ReadAllText(Path.Combine(Spool, ".default-printer")))

            Dim stickers = Printed("Sticker Printer")
            ' Expected count: Falafel wrap with qty 2 gives 2 stickers, plus 1 for Mint tea, for 3
            ' in total. Lentil soup (already stickered) and Extra sauce (type 2) give none.
            Assert.Equal(3, stickers.Length)
            Assert.All(stickers, Sub(s) Assert.Contains("Report: rpt_bill_sticker.rpt", s))
            Assert.Equal(2, stickers.Count(Function(s) s.Contains("Falafel wrap") AndAlso Not s.Contains("Mint tea")))
            Assert.Single(stickers, Function(s) s.Contains("Mint tea") AndAlso Not s.Contains("Falafel wrap"))
            Assert.DoesNotContain(stickers, Function(s) s.Contains("Lentil soup") OrElse s.Contains("Extra sauce"))
            Dim marked As New List(Of String)
            Using cn As New SqlConnection(sql.ConnectionString("pos"))
                cn.Open()
                Dim r = New SqlCommand("select job_order_id, job_order_tran_id from pos_job_order_tran where stickered = 1 order by job_order_id, job_order_tran_id", cn).ExecuteReader()
                While r.Read()
                    marked.Add(r(0) & "/" & r(1))
                End While
            End Using
            ' 41/3 was already 1. 41/4 and 42/1 must stay 0, so only the printed lines plus the
            ' earlier sticker are marked.
            Assert.Equal({"41/1", "41/2", "41/3"}, marked)
        End Using
    End Sub

    ''' <summary>
    ''' The KSA QR on the receipt (TLV tags 1-5 in Base64) carries the order's own time of day and
    ''' the amounts with the currency's decimals.
    ''' </summary>
    <Theory>
    <InlineData(2, "2024-03-05 14:00:00", "115.50", "15.07")>
    <InlineData(3, "2024-03-05 10:30:00", "115.500", "15.070")>
    Public Sub ReceiptQrCarriesTheOrderTimeAndAmountsInCurrencyDecimals(decimals As Integer, stamp As String, amount As String, vat As String)
        ' Amount 115.5 and VAT 15.07 come from Order's defaults. With 2 decimals they must read
        ' "115.50" and "15.07"; with 3, "115.500" and "15.070".
        Dim pt As New Print_ticket(Order(stamp), "Receipt", Company(True), Branch(), decimals, Cashier)

        Assert.True(pt.print_receipt(1))

        ' The receipt carries the QR as a line "  qr = <path of the image file>". Exactly one such
        ' line must exist.
        Dim qrLine = Printed(Cashier)(0).Split({vbLf, vbCr}, StringSplitOptions.RemoveEmptyEntries).Single(Function(l) l.StartsWith("  qr = "))
        Dim qrFile = qrLine.Substring("  qr = ".Length)
        Dim tags = ReadTags(qrFile)
        Assert.Equal("Contoso Foods", tags(1))
        Assert.Equal("300000000000003", tags(2))
        Assert.Equal(stamp, tags(3))
        Assert.Equal(amount, tags(4))
        Assert.Equal(vat, tags(5))
        File.Delete(qrFile)
    End Sub

    ''' <summary>Decodes the QR image and splits its Base64 TLV text into tag values.</summary>
    Private Shared Function ReadTags(qrFile As String) As Dictionary(Of Integer, String)
        Dim text As String
        ' The image is redrawn onto a canvas 40 pixels larger, with a 20-pixel white border, so
        ' the decoder gets a white margin around the code.
        Using bmp As New Bitmap(qrFile), framed As New Bitmap(bmp.Width + 40, bmp.Height + 40)
            Using g = Graphics.FromImage(framed)
                g.Clear(Color.White)
                g.DrawImage(bmp, 20, 20, bmp.Width, bmp.Height)
            End Using
            text = New ZXing.BarcodeReader().Decode(framed).Text
        End Using
        Dim data = Convert.FromBase64String(text)
        Dim tags As New Dictionary(Of Integer, String)
        Dim i = 0
        ' Each record is a tag byte, then a length byte, then that many UTF-8 bytes. For example,
        ' tag 1 for "Contoso Foods" starts with bytes 1 and 13, and the next record starts at i =
        ' 15. A one-byte length caps each value at 255 bytes, and a repeated tag overwrites the
        ' earlier value.
        While i < data.Length
            tags(data(i)) = System.Text.Encoding.UTF8.GetString(data, i + 2, data(i + 1))
            i += 2 + data(i + 1)
        End While
        Return tags
    End Function
End Class
