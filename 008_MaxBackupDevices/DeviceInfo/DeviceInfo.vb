''' <summary>
''' One scheduled backup job. 008 stores it as XML under HKLM\SOFTWARE\MaxAutoBackup\&lt;database&gt;
''' (value "data"); the service reads it back and runs it at each HH:mm listed in Timeing.
''' System_Type_ID: 0 Other, 1 Max Retail, 2 Max Restaurant.
''' </summary>
Public Class Max_BackUp_Device_Info
    Private _Timeing As New List(Of String)

    Public Property Server As String
    Public Property DataBase As String
    Public Property Login_User As String
    Public Property Login_Password As String
    Public Property BackUp_Path As String
    Public Property Compnay_Name As String
    Public Property Device_Name As String
    Public Property Max_File_Count As Integer
    Public Property System_Type_ID As Integer
    Public Property LastBackup As Date

    Public Property Timeing As List(Of String)
        Get
            Return _Timeing
        End Get
        Set(value As List(Of String))
            _Timeing = If(value, New List(Of String))
        End Set
    End Property
End Class
