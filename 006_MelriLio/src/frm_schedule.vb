''' <summary>Asks for a time (DateTimePicker1); OK gives it back to the caller (studio schedule, mail schedule).</summary>
Public Class frm_schedule
End Class
