''' <summary>Asks for a time (DateTimePicker1); OK gives it back to the caller (studio schedule, mail schedule).</summary>
Public Class frm_schedule
    ''' <summary>
    ''' The callers read the picker's Text after the dialog has closed; under Mono its handle is gone by
    ''' then and the Text empty, so this picker gives its Value as HH:mm.
    ''' </summary>
    Friend Class TimePicker
        Inherits DateTimePicker

        Public Overrides Property Text As String
            Get
                Return Value.ToString("HH:mm")
            End Get
            Set(value As String)
                MyBase.Text = value
            End Set
        End Property
    End Class
End Class
