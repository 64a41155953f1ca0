Imports System.IO
Imports System.Xml.Serialization
''' <summary>
''' Settings of the central kitchen-printing service: the company and branch whose orders it
''' prints, how often (Synch_Rate) it looks for new ones, whether tickets show the total price, and
''' the SQL connection it uses. They are kept as Kitchen_Printing_Settings.xml in the program's
''' folder: the settings form installs the service into that folder (TARGETDIR is the program's
''' folder), so the service finds them beside itself. A value never set stays Nothing, so the form
''' falls back to its own defaults.
''' </summary>
Public Class Kitchen_Printing_Settings
    Public Property Company_master_id As Integer?
    Public Property Branch_master_id As Integer?
    Public Property Synch_Rate As Integer?
    Public Property Print_Total_Price_In_Kitchen As Boolean?
    Public Property Server_Name As String
    Public Property Database_Name As String
    Public Property User_id As String
    Public Property Password As String

    Private Shared ReadOnly Property Config_File As String
        Get
            Return Path.Combine(log.GetStartupPath, "Kitchen_Printing_Settings.xml")
        End Get
    End Property

    ''' <summary>
    ''' Returns the saved settings, or new empty ones when none have been saved.
    ''' </summary>
    Public Function Load_Config() As Kitchen_Printing_Settings
        If Not File.Exists(Config_File) Then Return New Kitchen_Printing_Settings
        Using fs As New FileStream(Config_File, FileMode.Open, FileAccess.Read)
            Return CType(New XmlSerializer(GetType(Kitchen_Printing_Settings)).Deserialize(fs), Kitchen_Printing_Settings)
        End Using
    End Function

    Public Sub Save_config(ByVal config As Kitchen_Printing_Settings)
        Using fs As New FileStream(Config_File, FileMode.Create)
            Dim xs As New XmlSerializer(GetType(Kitchen_Printing_Settings))
            xs.Serialize(fs, config)
        End Using
    End Sub
End Class
