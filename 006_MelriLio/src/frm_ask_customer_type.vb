''' <summary>Asks whether the customer paying is a member or a normal customer.</summary>
Public Class frm_ask_customer_type
    Public Enum Customer_Type
        Member = 1
        Normal = 2
    End Enum
    ''' <summary>
    ''' Normal is the starting value, and Cancel leaves whatever value was set before, so callers
    ''' must check DialogResult before reading this.
    ''' </summary>
    Public Selected_Customer_Type As Customer_Type = Customer_Type.Normal

    ''' <summary>
    ''' Each choice records the type and then closes the dialog with OK.
    ''' </summary>
    Private Sub btn_member_Click(sender As Object, e As EventArgs) Handles btn_member.Click
        Selected_Customer_Type = Customer_Type.Member
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub btn_normal_Click(sender As Object, e As EventArgs) Handles btn_normal.Click
        Selected_Customer_Type = Customer_Type.Normal
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub btn_cancel_Click(sender As Object, e As EventArgs) Handles btn_cancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub
End Class
