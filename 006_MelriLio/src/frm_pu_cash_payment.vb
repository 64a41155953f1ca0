''' <summary>
''' Dialog that collects a cash payment as an account, a currency, a rate and an amount, then closes
''' with OK or Cancel. Fill_accounts and Fill_currency bind the two combo boxes to stored-procedure
''' results for the shared company and branch; the Load handler is empty, so the lists fill only
''' when those methods are called. Picking an account selects its default currency, and that
''' currency change copies the currency's rate into the rate box, so selection flows from account to
''' currency to rate. Filling currencies before accounts lets an account's default currency match a
''' bound row.
''' </summary>
Public Class frm_pu_cash_payment
    Public branch_master_id As Integer
    Public id As Integer
    Sub Fill_accounts()
        Try
            Dim Connection As New SqlClient.SqlConnection
            Connection = Me.Connect

            Dim Command As SqlClient.SqlCommand
            Dim DataAdapter As SqlClient.SqlDataAdapter
            Dim DataSet As DataSet
            Dim Sql As String

            Sql = "load_acc_chart_of_account"

            Command = New SqlClient.SqlCommand(Sql, Connection)
            Command.CommandType = CommandType.StoredProcedure

            ' Accounts are limited to the shared company and branch ids plus fixed type, kind and
            ' active filters; the returned rows must also carry default_currency_master_id, which
            ' the account selection handler reads.
            Command.Parameters.Add("@company_master_id", SqlDbType.Int).Value = mymodule.company_master_id
            Command.Parameters.Add("@branch_master_id", SqlDbType.Int).Value = mymodule.branch_master_id
            Command.Parameters.Add("@acc_type_id", SqlDbType.Int).Value = 2
            Command.Parameters.Add("@acc_kind_master_id", SqlDbType.Int).Value = 1
            Command.Parameters.Add("@active", SqlDbType.Int).Value = 1
            DataSet = New DataSet
            DataAdapter = New SqlClient.SqlDataAdapter(Command)
            ' Fill opens the closed connection itself and closes it again afterwards, so no
            ' explicit Open or Close is needed here.
            DataAdapter.Fill(DataSet, "load_acc_chart_of_account")
            Me.cmb_acc.DataSource = DataSet.Tables("load_acc_chart_of_account")

            ' Only the shown text follows the language setting; the value is always acc_id, so the
            ' chosen account id does not depend on language.
            If Selected_Language = "arabic" Then
                Me.cmb_acc.DisplayMember = "acc_ar_name"
            Else
                Me.cmb_acc.DisplayMember = "acc_name"
            End If

            Me.cmb_acc.ValueMember = "acc_id"

        Catch ex As Exception
            ' On any failure the error is shown and the combo keeps whatever binding it had
            ' before.
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub
    Sub Fill_currency()
        Try
            Dim Connection As New SqlClient.SqlConnection
            Connection = Me.Connect

            Dim Command As SqlClient.SqlCommand
            Dim DataAdapter As SqlClient.SqlDataAdapter
            Dim DataSet As DataSet
            Dim Sql As String

            Sql = "load_sys_company_currency"

            Command = New SqlClient.SqlCommand(Sql, Connection)
            Command.CommandType = CommandType.StoredProcedure

            ' Each currency row must include currency_rate, because the currency selection handler
            ' copies it into the rate box.
            Command.Parameters.Add("@company_master_id", SqlDbType.Int).Value = mymodule.company_master_id
            Command.Parameters.Add("@branch_master_id", SqlDbType.Int).Value = mymodule.branch_master_id

            DataSet = New DataSet
            DataAdapter = New SqlClient.SqlDataAdapter(Command)
            DataAdapter.Fill(DataSet, "load_sys_company_currency")
            Me.cmb_currency.DataSource = DataSet.Tables("load_sys_company_currency")

            If Selected_Language = "arabic" Then
                Me.cmb_currency.DisplayMember = "currency_ar_name"
            Else
                Me.cmb_currency.DisplayMember = "currency_en_name"
            End If

            Me.cmb_currency.ValueMember = "currency_id"

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub

    Private Sub frm_pu_cash_payment_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            ' Enter runs the same checks as the OK button, so the form cannot close through the
            ' keyboard with a missing rate or amount.
            Case Keys.Enter
                Call btn_ok_Click(sender, New System.EventArgs)
            Case Keys.Escape
                Me.DialogResult = System.Windows.Forms.DialogResult.Cancel

        End Select
    End Sub

    Private Sub btn_ok_Click(sender As Object, e As EventArgs) Handles btn_ok.Click
        ' Only the exact texts "" and "0" are rejected; values such as "0.00" or "00" pass both
        ' the rate check and the amount check.
        If Me.txt_rate.Text = "" Then
            MsgBox("Please,fill currency rate !", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Me.txt_rate.Focus()
            Exit Sub
        ElseIf Me.txt_rate.Text = "0" Then
            MsgBox("Please,fill currency rate !", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Me.txt_rate.Focus()
            Exit Sub
        End If
        If Me.txt_amt.Text = "" Then
            MsgBox("Please,enter amount !", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Me.txt_amt.Focus()
            Exit Sub
        ElseIf Me.txt_amt.Text = "0" Then
            MsgBox("Please,enter amount !", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Me.txt_amt.Focus()
            Exit Sub
        End If
        ' Setting DialogResult closes a modally shown form and hands OK back to the ShowDialog
        ' caller.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        If IsNothing(Me.cmb_currency.SelectedValue) = False Then
            Dim curr_id As Integer
            curr_id = Me.cmb_currency.SelectedValue

        End If
    End Sub

    Private Sub cmb_currency_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_currency.SelectedValueChanged, cmb_currency.ValueMemberChanged
        ' Setting DataSource before ValueMember raises this event while SelectedValue is still a
        ' DataRowView, so only a numeric value is treated as a real selection. Setting
        ' ValueMember raises SelectedValueChanged on .NET but only ValueMemberChanged on Mono,
        ' hence both (here and for the account).
        If IsNumeric(Me.cmb_currency.SelectedValue) = True Then
            ' SelectedItem is the bound DataRowView, so the indexer reads the row's currency_rate
            ' column; any rate typed earlier is overwritten on every currency change.
            Me.txt_rate.Text = Me.cmb_currency.SelectedItem("currency_rate")
        End If
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs)

        Dim f As New pop_find
        f.Find("select acc_id,acc_name,acc_ar_name",
               "acc_chart_of_account", "acc_type_id in (2)",
                "", 0, {"acc_name:acc_name", "acc_ar_name:acc_ar_name", "acc_id:ID"})
        If f.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            ' Setting the account id raises the account handler, which selects the default
            ' currency and so refreshes the rate.
            Me.cmb_acc.SelectedValue = f.DataGridRow.Cells("acc_id").Value

            ' A zero amount is cleared so the user types a fresh one; otherwise the existing
            ' amount is kept and focus still moves there.
            If Me.txt_amt.Text = 0 Then
                Me.txt_amt.Text = ""
                Me.txt_amt.Focus()
            Else
                Me.txt_amt.Focus()
            End If

        End If
    End Sub
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click

    End Sub

    Private Sub cmb_acc_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_acc.SelectedValueChanged, cmb_acc.ValueMemberChanged
        If IsNumeric(Me.cmb_acc.SelectedValue) = True Then
            ' Setting SelectedValue on the currency combo raises its own handler, so one account
            ' pick updates both the currency and the rate.
            Me.cmb_currency.SelectedValue = Me.cmb_acc.SelectedItem("default_currency_master_id")
        End If
    End Sub

    Private Sub frm_pu_cash_payment_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub
End Class
