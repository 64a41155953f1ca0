''' <summary>
''' The event-log writer of the backup manager. No MsgBox here: the forms' MsgBox calls are the
''' ordinary dialogs.
''' </summary>
Module code
    Public Property Log As New RenriMex.MaxEvents("Max Backup Devices")
End Module
