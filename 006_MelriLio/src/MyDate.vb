''' <summary>
''' Pairs a text box with a date picker so a date can be either typed or picked, and keeps the two
''' in step. Picking from the drop-down fills the text box and raises Selected_Date with the date as
''' text in date_frmt. Typed text is pushed into the picker when focus leaves, or cleared if it is
''' not a date. On load the picker is set to the current time, which fires ValueChanged and so fills
''' the text box.
''' </summary>
Public Class MyDate
    Public Event Selected_Date(ByVal value As Object)
    Private Sub DateTimePicker1_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePicker1.CloseUp

        TextBox1.Text = DateTimePicker1.Text

        ' The event carries a formatted string, not a Date, so listeners receive text.
        RaiseEvent Selected_Date(Format(DateTimePicker1.Value, date_frmt))

    End Sub

    Private Sub DateTimePicker1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged

        TextBox1.Text = Format(DateTimePicker1.Value, date_frmt)

    End Sub


    Private Sub TextBox1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.GotFocus

    End Sub

    Private Sub TextBox1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.LostFocus
        If IsDate(TextBox1.Text) Then
            DateTimePicker1.Value = CDate(TextBox1.Text)
            DateTimePicker1.Text = TextBox1.Text
        Else
            TextBox1.Text = ""
        End If
    End Sub
    Public Property Value() As Date
        Get

            If IsDate(TextBox1.Text) Then
                Return Format(CDate(TextBox1.Text), date_frmt)
            Else
                ' Empty or unparsable text yields the current moment instead of raising an error.
                Return Format(Now, date_frmt)
            End If
        End Get
        Set(ByVal value As Date)
            TextBox1.Text = Format(value, date_frmt)
            ' Setting Value updates only the text box and raises the event; the picker keeps its
            ' old value.
            RaiseEvent Selected_Date(Format(value, date_frmt))
        End Set
    End Property

    Public Overloads Property Text() As String
        Get
            Return TextBox1.Text


        End Get
        Set(ByVal value As String)
            TextBox1.Text = value

        End Set
    End Property

    Private Sub MyDate_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        DateTimePicker1.Value = Now
    End Sub

    Private Sub TextBox1_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox1.TextChanged

    End Sub
End Class
