' Stand-in for the Crystal Reports runtime (see CrystalReports.vbproj): the viewer control. It shows
' the plain text rendering of its report in a read-only text box.
Imports System.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource

Namespace CrystalDecisions.Windows.Forms

    Public Enum ToolPanelViewType
        None = 0
        GroupTree = 1
        ParameterPanel = 2
    End Enum

    Public Class CrystalReportViewer
        Inherits UserControl

        Private ReadOnly _text As New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both,
                                                    .WordWrap = False, .Dock = DockStyle.Fill, .Font = New Drawing.Font(Drawing.FontFamily.GenericMonospace, 9)}
        Private _source As Object

        Public Sub New()
            Controls.Add(_text)
        End Sub

        Public Property ActiveViewIndex As Integer
        Public Property ToolPanelView As ToolPanelViewType

        ''' <summary>
        ''' A ReportDocument, an ICachedReport (asked for a new report) or the path of a report file.
        ''' </summary>
        Public Property ReportSource As Object
            Get
                Return _source
            End Get
            Set(value As Object)
                If TypeOf value Is ICachedReport Then value = DirectCast(value, ICachedReport).CreateReport()
                If TypeOf value Is String Then
                    Dim r As New ReportDocument()
                    r.Load(DirectCast(value, String))
                    value = r
                End If
                _source = value
                RefreshReport()
            End Set
        End Property

        ''' <summary>Shows the report's text, or the error that rendering it raised.</summary>
        Public Sub RefreshReport()
            Try
                _text.Text = If(_source Is Nothing, "", DirectCast(_source, ReportDocument).RenderText())
            Catch ex As Exception
                _text.Text = ex.Message
            End Try
        End Sub
    End Class

End Namespace
