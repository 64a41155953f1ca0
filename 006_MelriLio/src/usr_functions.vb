''' <summary>
''' Relays item selections from pos_function_button1 to this control's host as Selected_Group,
''' raised through Invoke so that handlers run on the UI thread. Both btnnext and btnnext2 move its
''' Page_No forward by one.
''' </summary>
Public Class usr_functions

    Public Event Selected_Item(e As pos_function_button.Item)
    Public Event Selected_Group(e As pos_function_button.Item)

    Private Sub Button1_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub CustomControl11_Selected_Item(e As pos_function_button.Item)
        If Not (Me.DesignMode) Then
            RaiseEvent Selected_Item(e)
        End If
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs)



    End Sub

    Private Sub Cust_buttons1_Selected_Item(e As pos_function_button.Item) Handles pos_function_button1.Selected_Item

        ' Outside the designer only, so design-time clicks raise nothing.
        If Not (Me.DesignMode) Then
            ' Invoke blocks until the event has run on the thread that owns this control's handle.
            Me.Invoke(Sub()
                          RaiseEvent Selected_Group(e)
                      End Sub)
        End If
    End Sub

    Private Sub Button2_Click_1(sender As Object, e As EventArgs) Handles btnnext2.Click
        pos_function_button1.Page_No += 1
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles btnnext.Click
        pos_function_button1.Page_No += 1
    End Sub

    Private Sub usr_functions_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

End Class
