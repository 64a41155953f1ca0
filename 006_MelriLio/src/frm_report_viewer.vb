''' <summary>
''' Report preview window (frm_rpt_view's Crystal viewer) with a title; Email is the address a
''' preview may be mailed to.
''' </summary>
Public Class frm_report_viewer
    Inherits frm_rpt_view
    Public Property Email As String

    Public Sub New(ByVal title As Object)
        MyBase.New()
        If Not IsNothing(title) Then Me.Text = title.ToString
    End Sub
End Class
