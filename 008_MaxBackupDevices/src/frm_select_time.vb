''' <summary>
''' Picks one backup time. DateTimePicker1.Text is "HH:mm", the stamp the service matches each minute.
''' </summary>
Public Class frm_select_time
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' The caller reads the text after the dialog has closed; under Mono the picker's handle is gone
    ''' by then and its Text is empty, so this picker gives its Value in its CustomFormat.
    ''' </summary>
    Friend Class TimePicker
        Inherits DateTimePicker

        Public Overrides Property Text As String
            Get
                Return Value.ToString(CustomFormat)
            End Get
            Set(value As String)
                MyBase.Text = value
            End Set
        End Property
    End Class
End Class
