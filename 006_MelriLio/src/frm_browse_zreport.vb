Imports Microsoft.Reporting.WinForms
Public Class frm_browse_zreport
    Public pos_shift_id_list As String
    Public branch_master_id As Integer
    Dim cr As New rpt_closing_day
    Dim rpt As New LocalReport
    ''' <summary>
    ''' Set only by ToolStripButton1 after it loads new HTML, and read by
    ''' WebBrowser1_DocumentCompleted, so the print preview opens once the browser has finished
    ''' loading that document and not after loads started elsewhere.
    ''' </summary>
    Private preview_pending As Boolean
    Public Property fromdate As String
    Public Property todate As String
    ''' <summary>
    ''' Stores the range in fromdate and todate so the toolbar buttons can rebuild the same report
    ''' later, then builds it and shows its HTML in the browser; any error is shown in a message box
    ''' rather than thrown.
    ''' </summary>
    Public Sub print_z_report(ByVal from_date As String, ByVal to_date As String) ' Print Z
        Dim posprinter As String
        Try
            Me.fromdate = from_date
            Me.todate = to_date
            posprinter = IsNull(mymodule.get_sys_pos_parameter(mymodule.BranchParameters.Cashier_Printer_Name, False)(0).Item("value"), "")


            ' Each date string goes through CDate and then Format with mymodule.date_frmt, so a
            ' string that cannot be parsed raises and ends in the catch; ClosedReport is replaced
            ' on every call.
            ClosedReport = New cls_new_day_end(Me.branch_master_id, Format(CDate(from_date), mymodule.date_frmt), Format(CDate(to_date), mymodule.date_frmt), Me.pr_status)

            Me.WebBrowser1.DocumentText = ClosedReport.GetHTML

        Catch ex As Exception
            mymodule.MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub
    Private Sub DataGridView1_SelectionChanged(sender As Object, e As EventArgs)
        On Error Resume Next

    End Sub
    Function CreatePDF() As Byte()

    End Function
    Private Sub btn_post_Click(sender As Object, e As EventArgs) Handles btn_post.Click

        Close()

    End Sub
    Private Sub btn_find_record_Click(sender As Object, e As EventArgs) Handles btn_find_record.Click
        Try
            send_closing_by_mail()
        Catch ex As Exception
            mymodule.MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub
    ''' <summary>
    ''' Holds the last built report; send_closing_by_mail reads its HTML, so if none has been built
    ''' that call fails inside its Try and the message is shown.
    ''' </summary>
    Public Property ClosedReport() As cls_new_day_end
    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        Dim posprinter As String
        Try
            posprinter = IsNull(mymodule.get_sys_pos_parameter(mymodule.BranchParameters.Cashier_Printer_Name, False)(0).Item("value"), "")

            ' Rebuilds the report from fromdate and todate, which only print_z_report sets. A
            ' failure is reported by the catch below.
            ClosedReport = New cls_new_day_end(Me.branch_master_id, Format(CDate(Me.fromdate), mymodule.date_frmt), Format(CDate(Me.todate), mymodule.date_frmt), Me.pr_status)
            ' Prints to the cashier printer name from the POS parameters, which is an empty string
            ' when the stored value is null.
            ClosedReport.PrintDay_Report(posprinter)
        Catch ex As Exception
            mymodule.MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try

    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Dim posprinter As String
        Try
            posprinter = IsNull(mymodule.get_sys_pos_parameter(mymodule.BranchParameters.Cashier_Printer_Name, False)(0).Item("value"), "")

            ' Rebuilt from the stored dates before previewing, as the print button does, so the
            ' preview shows the data as of this click.
            ClosedReport = New cls_new_day_end(Me.branch_master_id, Format(CDate(Me.fromdate), mymodule.date_frmt), Format(CDate(Me.todate), mymodule.date_frmt), Me.pr_status)
            Me.WebBrowser1.DocumentText = ClosedReport.GetHTML
            ' The browser loads the assigned text asynchronously, so DocumentCompleted runs after
            ' this handler returns and still sees the flag.
            preview_pending = True

        Catch ex As Exception

        End Try
    End Sub

    Private Sub WebBrowser1_DocumentCompleted(sender As Object, e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        If preview_pending Then
            ' Cleared before the dialog opens so that later loads, such as from print_z_report, do
            ' not open the preview again.
            preview_pending = False
            Me.WebBrowser1.ShowPrintPreviewDialog()
        End If
    End Sub


    ''' <summary>
    ''' Because this is an Async Sub, the caller cannot wait for it, and failures after the Await
    ''' are handled only by its own Try.
    ''' </summary>
    Async Sub send_closing_by_mail()
        Try
            Dim mailserver As New maxmail.MaxEmail(frm_new_main.lbl_company_name.Text)
            Dim a As mymodule.M_Setting
            a = mymodule.load_mail_parameters()
            ' With no recipient list, nothing is sent and no message is shown.
            If IsNothing(a.T_mail) Then
                Exit Sub
            End If
            Dim encoding As New System.Text.UTF8Encoding()

            Dim message As Byte() = New Byte(1023) {}
            ' The mail body is the UTF-8 bytes of the report HTML, and it is sent with the "html"
            ' type.
            message = encoding.GetBytes(ClosedReport.GetHTML)
            Dim receivers As String = Nothing
            ' Joins the recipients with commas and no spaces; for example, the list A, B, C gives
            ' "A,B,C".
            For Each item As String In a.T_mail
                If IsNothing(receivers) Then
                    receivers = item
                Else
                    receivers = receivers & "," & item
                End If
            Next

            Dim myreslut As maxmail.MaxEmail.MailResult = Await mailserver.SendMail(frmsplash.Device_Id, "REST", receivers, "Automatic Email Message From Contoso Retail", "Automatic Email Message From Contoso Retail", "Northwind Auto Mail Service", message, "html")

            If myreslut.success Then
                mymodule.MsgBox("Email Sent successfully", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Else
                mymodule.MsgBox("sending mail error", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            End If
        Catch ex As Exception
            mymodule.MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)

        End Try
    End Sub
End Class
