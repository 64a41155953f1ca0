Imports System.Data.SqlClient

Public Class usr_menu
    ''' <summary>
    ''' rolling selected items from item buttons event
    ''' </summary>
    ''' <param name="e"></param>
    Public Event Selected_Item(ByVal e As pos_menu_button.Item)

    ''' <summary>
    ''' rolling selected group from department buttons event
    ''' </summary>
    ''' <param name="e"></param>
    Public Event Selected_Group(ByVal e As pos_menu_button.Item)

    Private Sub Button1_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Shares Selected_Item with the handler below, so every pick raises both Selected_Item and
    ''' Selected_Group.
    ''' </summary>
    Private Sub CustomControl11_Selected_Item(e As pos_menu_button.Item) Handles Pos_menu_button1.Selected_Item
        ' Suppressed while the control is hosted in the designer.
        If Not DesignMode Then RaiseEvent Selected_Item(e)
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub Cust_buttons1_Selected_Item(e As pos_menu_button.Item) Handles Pos_menu_button1.Selected_Item
        If Not DesignMode Then RaiseEvent Selected_Group(e)
    End Sub

    ''' <summary>
    ''' Paging only moves forward; this class never lowers or resets Page_No.
    ''' </summary>
    Private Sub Button2_Click_1(sender As Object, e As EventArgs) Handles Button1.Click
        Pos_menu_button1.Page_No += 1

    End Sub

    Private Sub usr_menu_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub

End Class
