' STAND-IN: replacement for the mail service library maxmail (class MaxEmail), which no package
' registry serves and which sent mail through the maker's service. This one builds each message
' with System.Net.Mail and writes it as an .eml file to a drop folder instead of sending it:
' the folder named by the environment variable MAXMAIL_DROP, else <temp>/maxmail.
Imports System.Net.Mail

Public Class MaxEmail
    Public Class MailResult
        Public success As Boolean
        Public message As String
        Public file As String
    End Class

    Private ReadOnly _companyName As String

    Public Sub New(ByVal companyName As String)
        _companyName = companyName
    End Sub

    Public Shared Function DropFolder() As String
        Dim dir = Environment.GetEnvironmentVariable("MAXMAIL_DROP")
        If String.IsNullOrEmpty(dir) Then dir = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "maxmail")
        System.IO.Directory.CreateDirectory(dir)
        Return dir
    End Function

    ''' <summary>
    ''' Writes one message to the drop folder. receivers is a comma-separated list; content, when
    ''' given, is attached (as an HTML page when format is "html").
    ''' </summary>
    Public Function SendMail(ByVal deviceId As String, ByVal licenseType As String, ByVal receivers As String, ByVal subject As String, ByVal body As String, ByVal senderName As String, ByVal content As Byte(), ByVal format As String) As Task(Of MailResult)
        Dim result As New MailResult
        Try
            Using msg As New MailMessage()
                msg.From = New MailAddress("pos@localhost", If(senderName, _companyName))
                For Each r In If(receivers, "").Split(","c)
                    If r.Trim() <> "" Then msg.To.Add(r.Trim())
                Next
                If msg.To.Count = 0 Then Throw New ArgumentException("no receivers")
                msg.Subject = subject
                msg.Body = body
                msg.IsBodyHtml = String.Equals(format, "html", StringComparison.OrdinalIgnoreCase)
                msg.Headers.Add("X-Company", If(_companyName, ""))
                msg.Headers.Add("X-Device-Id", If(deviceId, ""))
                msg.Headers.Add("X-License-Type", If(licenseType, ""))
                If content IsNot Nothing Then
                    Dim name = If(msg.IsBodyHtml, "report.html", "report.txt")
                    Dim type = If(msg.IsBodyHtml, "text/html", "text/plain")
                    msg.Attachments.Add(New Attachment(New System.IO.MemoryStream(content), name, type))
                End If
                Dim dir = DropFolder()
                Dim before = System.IO.Directory.GetFiles(dir, "*.eml")
                Using smtp As New SmtpClient("localhost")
                    smtp.DeliveryMethod = SmtpDeliveryMethod.SpecifiedPickupDirectory
                    smtp.PickupDirectoryLocation = dir
                    smtp.Send(msg)
                End Using
                result.file = System.IO.Directory.GetFiles(dir, "*.eml").Except(before).FirstOrDefault()
                result.success = True
                result.message = "written to " & dir
            End Using
        Catch ex As Exception
            result.success = False
            result.message = ex.Message
        End Try
        Return Task.FromResult(result)
    End Function
End Class
