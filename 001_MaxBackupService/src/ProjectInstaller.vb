Imports System.ComponentModel
Imports System.Configuration.Install

Public Class ProjectInstaller

    ''' <summary>
    ''' Registers the service to run as LocalSystem and start automatically.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Component Designer.
        InitializeComponent()

        'Add initialization code after the call to InitializeComponent

    End Sub

End Class
