' Stand-in for the ReportViewer control (Microsoft.Reporting.WinForms; see ReportViewer.vbproj). It
' shows the plain text rendering of its local report in a read-only text box.
Imports System.Windows.Forms

Namespace Microsoft.Reporting.WinForms

    Public Class ReportViewer
        Inherits UserControl

        Private ReadOnly _text As New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both,
                                                    .WordWrap = False, .Dock = DockStyle.Fill, .Font = New Drawing.Font(Drawing.FontFamily.GenericMonospace, 9)}

        Public Sub New()
            Controls.Add(_text)
        End Sub

        Public Property ProcessingMode As ProcessingMode
        Public ReadOnly Property LocalReport As New LocalReport()
        Public Property DocumentMapWidth As Integer

        ''' <summary>Shows the report's text, or the error that rendering it raised.</summary>
        Public Sub RefreshReport()
            Try
                _text.Text = LocalReport.RenderText()
            Catch ex As Exception
                _text.Text = ex.Message
            End Try
        End Sub
    End Class

End Namespace
