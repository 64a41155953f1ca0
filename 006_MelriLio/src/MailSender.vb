''' <summary>
''' Mails a report: the report is exported and sent, with the given subject and body, through the
''' mail service (maxmail) to the receivers of the mail settings (sys_parameter 38).
''' </summary>
Friend Class MailSender
    Public rpt As CrystalDecisions.CrystalReports.Engine.ReportClass
    Public Mail_Setting As mymodule.M_Setting
    Private ReadOnly name As String

    Public Sub New(ByVal name As String)
        Me.name = name
        Mail_Setting = load_mail_parameters()
    End Sub

    Public Function Send_Report(ByVal subject As String, ByVal body As String) As DialogResult
        Try
            If IsNothing(Mail_Setting.T_mail) OrElse Mail_Setting.T_mail.Length = 0 Then Return DialogResult.Cancel
            Dim content As Byte() = Nothing
            If Not IsNothing(rpt) Then
                Using s As System.IO.Stream = rpt.ExportToStream(CrystalDecisions.Shared.ExportFormatType.PortableDocFormat)
                    Dim ms As New System.IO.MemoryStream
                    s.CopyTo(ms)
                    content = ms.ToArray()
                End Using
            End If
            Dim mail As New maxmail.MaxEmail(company_name)
            Dim result = mail.SendMail(frmsplash.Device_Id, "REST", String.Join(",", Mail_Setting.T_mail), subject, body, name, content, "text").Result
            Return If(result.success, DialogResult.OK, DialogResult.Cancel)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Return DialogResult.Cancel
        End Try
    End Function
End Class
