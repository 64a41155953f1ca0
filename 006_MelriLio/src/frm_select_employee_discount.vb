' Lets the user pick an employee discount row from a grid filled by a stored procedure. Checking a
' search-mode radio button stores its Tag as the flag and reloads. Typing in txt_find reloads with
' the current flag. OK returns only when a row is current.
Imports System.Data.SqlClient
Public Class frm_select_employee_discount
    Inherits myform
    Dim get_find_flag As String
    Private Sub btn_cancel_Click(sender As System.Object, e As System.EventArgs) Handles btn_cancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' With no current row the dialog stays open.
        If Not IsNothing(DataGridView1.CurrentRow) Then
            Me.DialogResult = DialogResult.OK
        End If
    End Sub
    Public Sub find_employee_discount_list()
        Try
            Dim ds As New DataSet
            Dim con As SqlConnection
            Dim SQLcmd As SqlCommand
            Dim sql As String
            con = conn.Get_Connection()
            sql = "find_employee_discount_list"
            SQLcmd = New SqlCommand(sql, con)
            SQLcmd.CommandType = CommandType.StoredProcedure
            SQLcmd.Parameters.Add("@flag", get_find_flag)
            SQLcmd.Parameters.Add("@find", txt_find.Text)
            With Me.DataGridView1
                Dim da As SqlDataAdapter = New SqlDataAdapter(SQLcmd)
                da.Fill(ds, "find_employee_discount_list")
                SqlConnection.ClearAllPools()
                con.Close()
                con.Dispose()
                SQLcmd.Dispose()
                ' The grid is rebound only after the fill succeeds, so an error leaves the
                ' previous rows showing.
                .DataSource = ds
                .DataMember = "find_employee_discount_list"
            End With

        Catch ex As Exception
            mymodule.MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub
    Private Sub rd_all_CheckedChanged(sender As Object, e As System.EventArgs)

        If sender.checked = True Then
            get_find_flag = sender.tag
            find_employee_discount_list()
        End If
    End Sub

    Private Sub rd_mobile_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rd_mobile.CheckedChanged
        ' CheckedChanged fires for the button losing the check too, so only the newly checked one
        ' runs a query.
        If sender.checked = True Then
            get_find_flag = sender.tag
            find_employee_discount_list()
        End If
    End Sub
    ''' <summary>
    ''' Serves both rd_name and rd_emp_code, each supplying its own Tag.
    ''' </summary>
    Private Sub rd_name_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rd_name.CheckedChanged, rd_emp_code.CheckedChanged
        If sender.checked = True Then
            get_find_flag = sender.tag
            find_employee_discount_list()
        End If
    End Sub
    Private Sub rd_phone_CheckedChanged(sender As System.Object, e As System.EventArgs)
        If sender.checked = True Then
            get_find_flag = sender.tag
            find_employee_discount_list()
        End If
    End Sub
    ''' <summary>
    ''' Each change to the text runs a fresh query.
    ''' </summary>
    Private Sub txt_find_TextChanged(sender As System.Object, e As System.EventArgs) Handles txt_find.TextChanged
        find_employee_discount_list()
    End Sub
    Private Sub frm_select_employee_discount_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' This fires rd_name's CheckedChanged, which sets the flag and runs the first load.
        rd_name.Checked = True


    End Sub


End Class
