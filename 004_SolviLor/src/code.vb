' Shared helpers for the printing code: exception and message logging through log.Message,
' empty-value substitution, switching the Windows default printer, and the KSA e-invoicing QR
' image. GetQR_File runs the QR path: GenerateEInvoicingQR packs five TLV fields built by
' CreateTag into base64, ZXing renders that text, and the path of the saved bitmap is returned.
' currency_format is module state written by the Print_ticket constructor and read when QR amounts
' are formatted.
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Drawing
Module code
    Public Property currency_format As String

    Public Property log() As New RenriMex.MaxEvents("LanleLix")

#Region "Exception"
    Function GetExceptionInfo(ByVal ex As Exception) As String

        Dim hr As Integer
        hr = Marshal.GetHRForException(ex)
        Dim exceptionInfo As String

        exceptionInfo = ex.GetType().ToString() + "(0x" + hr.ToString("X8") + "): " + ex.Message & Environment.NewLine & ex.StackTrace & Environment.NewLine

        Dim st As New System.Diagnostics.StackTrace(ex, True)

        Dim sf_line As System.Diagnostics.StackFrame
        For Each sf_line In st.GetFrames()
            If sf_line.GetFileLineNumber() > 0 Then
                exceptionInfo &= "Line:" & sf_line.GetFileLineNumber & " Filename: " & System.IO.Path.GetFileName(sf_line.GetFileName()) & Environment.NewLine
            End If
        Next
        log.Message(exceptionInfo, EventLogEntryType.Error)
        Return exceptionInfo
    End Function
    ''' <summary>
    ''' These overloads write to the log instead of showing a dialog; the Exception overload logs
    ''' only ex.Message, without the stack trace.
    ''' </summary>
    Sub MsgBox(ByVal Prompt As String, ByVal tp As EventLogEntryType)
        log.Message(Prompt, tp)
    End Sub
    Sub MsgBox(ByVal ex As Exception, ByVal tp As EventLogEntryType)
        log.Message(ex.Message, tp)
    End Sub
#End Region

#Region "IsNull"
    ''' <summary>
    ''' Returns New_value when Value is Nothing, DBNull or an empty string;
    ''' otherwise returns Value.
    ''' </summary>
    ''' <param name="Value">Initial variable</param>
    ''' <param name="New_value">Value for empty data</param>
    Function IsNull(ByVal Value, Optional ByVal New_value = "")

        If IsNothing(Value) = True Then Return New_value
        ' Dates and numbers return before the = "" comparison, which would try to convert "" to a
        ' number; so 0 comes back as 0 and is not replaced.
        If IsDate(Value) = True Then
            Return Value
        End If

        If IsDBNull(Value) Then
            Return New_value
        End If

        If IsNumeric(Value) Then
            Return Value
        End If

        If Value = "" Then
            Return New_value
        Else
            Return Value
        End If

    End Function
#End Region

    ''' <summary>
    ''' Always returns False. Quotes are stripped so the name stays one quoted argument. Shell waits
    ''' for the switch, so the printing that follows goes to the new default printer.
    ''' </summary>
    Public Function SetDefaultPrinter(Name As String) As Boolean
        Shell(String.Format("rundll32 printui.dll,PrintUIEntry /y /n ""{0}""", If(Name, "").Replace("""", "")), , True)
    End Function


    ''' <summary>
    ''' Returns the path of a 160×160 BMP QR image. It returns Nothing when the QR text is blank or
    ''' any step throws, for example when DateTime.Parse cannot read the stamp in the current
    ''' culture.
    ''' </summary>
    Public Function GetQR_File(ByVal bill_no As String, compnay_name As String, stamp As String, total_amt As Double, total_vat As Double, Company_Vat_Ref As String) As String
        Try
            Dim printPath As String
            ' GetTempFileName creates the empty .tmp file at once, and the bitmap later overwrites
            ' it in BMP format despite the extension.
            printPath = System.IO.Path.GetTempFileName

            Dim dts As DateTime
            dts = DateTime.Parse(stamp)
            Dim QRcode As String = GenerateEInvoicingQR(bill_no, compnay_name, IsNull(Company_Vat_Ref, ""), total_amt, total_vat, dts)
            If String.IsNullOrWhiteSpace(QRcode) OrElse String.IsNullOrEmpty(QRcode) Then
            Else
                Dim imgSize As Integer = 160
                Dim qrCodeEncodingOptions As New ZXing.QrCode.QrCodeEncodingOptions
                With qrCodeEncodingOptions
                    .DisableECI = True
                    .CharacterSet = "UTF-8"
                    .Width = imgSize
                    .Height = imgSize
                    .Margin = 0
                End With
                Dim writer As New ZXing.BarcodeWriter
                writer.Options = qrCodeEncodingOptions
                writer.Format = ZXing.BarcodeFormat.QR_CODE
                Dim result As New Bitmap(writer.Write(QRcode), New Drawing.Size(imgSize, imgSize))
                result.Save(printPath, System.Drawing.Imaging.ImageFormat.Bmp)
                Return printPath
            End If

        Catch ex As Exception

        End Try
    End Function

#Region "Create Base64 string data for the KSA E-Invoicing"
    ''' <summary>
    ''' Tags 1 to 5 carry the seller name, VAT number, 24-hour timestamp, total and VAT. With
    ''' currency_format "0.00", a total of 115.5 becomes "115.50", so tag 4 is bytes 4 and 6
    ''' followed by those six characters.
    ''' </summary>
    Public Function GenerateEInvoicingQR(ByVal bill_no As String, ByVal storeName As String, ByVal trn As String, ByVal totalAmount As Double, ByVal taxAmount As Double, ByVal timeStamp As DateTime) As String

        Dim tlvData As New List(Of Byte)()
        tlvData.AddRange(CreateTag(1, storeName))
        tlvData.AddRange(CreateTag(2, trn))
        tlvData.AddRange(CreateTag(3, timeStamp.ToString("yyyy-MM-dd HH:mm:ss")))
        tlvData.AddRange(CreateTag(4, totalAmount.ToString(currency_format)))
        tlvData.AddRange(CreateTag(5, taxAmount.ToString(currency_format)))
        Return Convert.ToBase64String(tlvData.ToArray())
    End Function

#End Region

#Region "Create TLV Tag"
    ''' <summary>
    ''' Builds tag, length, value, where the length is the UTF-8 byte count, so an Arabic letter
    ''' counts as two. A value over 255 bytes makes CByte throw OverflowException.
    ''' </summary>
    Public Function CreateTag(ByVal id As Byte, ByVal stringData As String) As Byte()

        Dim data As Byte() = System.Text.Encoding.UTF8.GetBytes(stringData)
        Return Enumerable.Concat(New Byte() {id, CByte(data.Length)}, data).ToArray()
    End Function
#End Region

End Module
