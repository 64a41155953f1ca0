' Owner-draws the items of a list bound to DataRowView rows. Each item gets a stretched background
' image, its display text, and, when the row's img column holds data, a picture above that text.
' One StringFormat, built in the constructor, is reused for every item, and its vertical alignment
' is switched item by item.
Imports System.ComponentModel

Public Class ctn_payment_types

#Region " Supporting code "

    Private frmt As StringFormat

#Region " Constructors "

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal container As IContainer)
        MyClass.New()

        If container IsNot Nothing Then
            container.Add(Me)
        End If
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Sub New()
        MyBase.new()

        Me.InitializeComponent()

        frmt = New StringFormat()
        frmt.Alignment = StringAlignment.Center
        frmt.LineAlignment = StringAlignment.Far
        frmt.Trimming = StringTrimming.EllipsisPath
    End Sub

#End Region

#End Region

#Region " Drawing "

    Protected Overrides Sub OnDrawItem(ByVal e As System.Windows.Forms.DrawItemEventArgs)
        ' An index of -1 means there is no item to draw, so that case is skipped.
        If e.Index >= 0 AndAlso Me.Items.Count <> 0 Then
            Try
                e.DrawBackground()
                e.DrawFocusRectangle()

                e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
                Using t_LB_background As Image = My.Resources.groupbottun
                    e.Graphics.DrawImage(t_LB_background, e.Bounds)
                End Using

                ' get the item as a DataRowView
                If TypeOf Me.Items(e.Index) Is DataRowView Then
                    Dim v As DataRowView = CType(Me.Items(e.Index), DataRowView)
                    Dim s As String = CStr(v.Row.Item(Me.DisplayMember))
                    Dim bounds As RectangleF = New RectangleF(e.Bounds.Left, e.Bounds.Top, e.Bounds.Width, e.Bounds.Height)

                    Using t_solidBrush As New SolidBrush(Me.ForeColor)
                        If Not IsDBNull(v.Row.Item("img")) Then
                            Using t_img As Image = Load_Pic(CType(v.Row.Item("img"), Byte()))
                                If t_img IsNot Nothing Then
                                    ' The picture is inset 10 pixels and leaves a 40-pixel band at
                                    ' the bottom for the text. A 120 x 100 item gets a 100 x 50
                                    ' picture running from (10,10) to (110,60).
                                    Dim imgDestRectF As New RectangleF(e.Bounds.Left + 10, e.Bounds.Top + 10, e.Bounds.Width - 20, e.Bounds.Height - 50)
                                    e.Graphics.DrawImage(t_img, imgDestRectF)
                                End If
                            End Using
                            ' With a picture, the text sits at the bottom of the item; without
                            ' one, it is centred vertically.
                            frmt.LineAlignment = StringAlignment.Far
                        Else
                            frmt.LineAlignment = StringAlignment.Center
                        End If
                        e.Graphics.DrawString(s, Me.Font, t_solidBrush, bounds, frmt)
                    End Using
                End If
            Catch ex As Exception
                ' ignore
            End Try
        End If
    End Sub
#End Region
End Class
