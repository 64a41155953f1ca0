''' <summary>
''' What the pages share about the installation being worked on: the saved connection profile of an
''' existing installation chosen on the upgrade page (Nothing on a new install), and the null helper.
''' </summary>
Module mycon
    Public Class Connection_details
        Public Connectionname As String
        Public servername As String
        Public databasename As String
        Public userid As String
        Public password As String
    End Class
    Public con As Connection_details

    ''' <summary>
    ''' Nothing, DBNull and an empty string give New_value; any other value is returned as it is.
    ''' </summary>
    Function IsNull(ByVal Value As Object, Optional ByVal New_value As Object = "") As Object
        If IsNothing(Value) OrElse IsDBNull(Value) Then Return New_value
        If TypeOf Value Is String AndAlso Value = "" Then Return New_value
        Return Value
    End Function
End Module
