''' <summary>
''' Paging control that scrolls an assigned ListView by a step of PageCounter items. counter keeps
''' the index last scrolled to, and errors such as an index out of range are ignored in every
''' handler.
''' </summary>
Public Class listviewscroll
    Dim lstv As ListView
    Dim pg, counter As Integer


    Public Property ListView() As ListView
        Get
            Return lstv
        End Get
        Set(ByVal value As ListView)
            lstv = value
        End Set
    End Property
    Public Property PageCounter() As Integer
        Get
            Return pg
        End Get
        Set(ByVal value As Integer)
            pg = value
        End Set
    End Property

    Private Sub listviewscroll_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub
    Private Sub btn_up_Click(sender As Object, e As EventArgs) Handles btn_up.Click
        On Error Resume Next
        ' With a step of 10, a counter of 25 becomes 15, and below 0 it is pinned to the first
        ' item.
        counter -= PageCounter
        If counter <= 0 Then
            ListView.Items(0).EnsureVisible()
            counter = 0
        Else
            ListView.Items(counter).EnsureVisible()


        End If
    End Sub

    Private Sub btn_up_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles btn_up.MouseMove
        On Error Resume Next
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' Uses the pointer's Y coordinate plus PageCounter as the item index, and does not
            ' change counter.
            ListView.Items(e.Y + PageCounter).EnsureVisible()

        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        On Error Resume Next
        ' A counter that has gone past the end is pinned to the last item. Otherwise the step is
        ' added, so with 30 items a counter of 25 becomes 35, and that click shows nothing.
        If counter >= ListView.Items.Count Then
            counter = ListView.Items.Count - 1
            ListView.Items(counter).EnsureVisible()
        Else
            counter += PageCounter
            ListView.Items(counter).EnsureVisible()

        End If

    End Sub
End Class
