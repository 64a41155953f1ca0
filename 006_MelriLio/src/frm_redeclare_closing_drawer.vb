' Loads one drawer's closing declaration for a shift, lets the user enter cash counts per
' denomination and amounts per payment type, and writes both back to the database.
' load_shift_details runs a stored procedure into dst_shift_details, binds two grids to its tables
' and fills in payment amounts from the fixed declarations. The grid edit handlers and the two
' update_total routines keep each row's total and the two form sums current.
' update_pos_open_drawer_master then saves from the same dataset under the open_drawer_master_id
' set during loading, so loading must run before saving. On load the form also opens a drawer
' finder that can start a separate closing form.
Imports System.Data.SqlClient
Imports Microsoft.Reporting.WinForms

Public Class frm_redeclare_closing_drawer
    ''' <summary>
    ''' The caller sets pos_shift_id, emp_id and open_drawer_master_id before Load, and the lookup
    ''' procedure receives them as its filter parameters.
    ''' </summary>
    Public pos_shift_id As Integer
    ''' <summary>
    ''' Shared by loading, the grid bindings and saving; grid edits reach the save through the
    ''' DataRows in this dataset.
    ''' </summary>
    Dim dst_shift_details As DataSet
    Public emp_id As Integer
    ''' <summary>
    ''' Sent to the lookup, then replaced by the header row's drawer id, or by 0 when there is no
    ''' header row; every saved detail and summary row is keyed by the value left here.
    ''' </summary>
    Public open_drawer_master_id As Integer = 0
    Public Re_Declare As Boolean
    Public Sub load_shift_details()
        Try
            dst_shift_details = New DataSet
            Dim cmd As New SqlClient.SqlCommand("load_redeclare_pos_emp_drawer", Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@pos_shift_id", pos_shift_id)
            cmd.Parameters.Add("@company_master_id", company_master_id)
            cmd.Parameters.Add("@branch_master_id", branch_master_id)
            cmd.Parameters.Add("@open_drawer_master_id", open_drawer_master_id)
            cmd.Parameters.Add("@emp_id", emp_id)
            cmd.Parameters.Add("@status", 1)

            Dim da As New SqlClient.SqlDataAdapter(cmd)
            ' Fill names extra result sets TableName1, TableName2 and so on, so the renames below
            ' go by position and need at least five result sets in this order; with fewer, the
            ' rename throws and the Catch below reports it.
            da.Fill(dst_shift_details, "load_redeclare_pos_emp_drawer")
            dst_shift_details.Tables(0).TableName = "header"
            dst_shift_details.Tables(1).TableName = "details"
            dst_shift_details.Tables(2).TableName = "payments"
            dst_shift_details.Tables(3).TableName = "payments_master"
            dst_shift_details.Tables(4).TableName = "fix_declare"


            If dst_shift_details.Tables("header").Rows.Count > 0 Then
                Me.txt_pos_name.Text = dst_shift_details.Tables("header").Rows(0)("sys_pos_name")
                Me.txt_system_date.Text = Format(CDate(dst_shift_details.Tables("header").Rows(0)("pos_shift_date")), date_frmt)
                Me.txt_user_name.Text = dst_shift_details.Tables("header").Rows(0)("emp_name")
                open_drawer_master_id = CInt(IsNull(dst_shift_details.Tables("header").Rows(0)("open_drawer_master_id"), 0))
            Else
                Me.txt_pos_name.Text = ""
                Me.txt_system_date.Text = ""
                Me.txt_user_name.Text = ""
                open_drawer_master_id = 0
            End If
            ' Binding through DataMember makes each grid row a view of a "details" DataRow, so
            ' committed quantity edits land in the rows that the save loop reads.
            dg_open.DataSource = dst_shift_details
            dg_open.DataMember = "details"

            ' Every column starts hidden and read-only; only the columns named after this loop are
            ' shown, and qty is the only one the user can edit.
            For Each c As DataGridViewColumn In dg_open.Columns
                c.Visible = False
                c.ReadOnly = True
            Next
            Me.dg_open.Columns("denomination_en_name").Visible = True
            Me.dg_open.Columns("denomination_en_name").DefaultCellStyle.BackColor = Color.LightGray
            Me.dg_open.Columns("denomination_value").Visible = True
            Me.dg_open.Columns("denomination_value").DefaultCellStyle.BackColor = Color.LightGray
            Me.dg_open.Columns("qty").Visible = True
            Me.dg_open.Columns("qty").ReadOnly = False

            Me.dg_open.Columns("total").Visible = True
            Me.dg_open.Columns("total").DefaultCellStyle.Format = Format(0D, currency_format)
            Me.dg_open.Columns("total").DefaultCellStyle.BackColor = Color.LightGray
            ' The loaded details may carry no totals, so each row's total is computed before the
            ' cash sum is shown.
            update_total()


            dg_payment_types.DataSource = dst_shift_details
            dg_payment_types.DataMember = "payments_master"
            ' Each payment type takes its quantity from the first fix_declare row with the same
            ' branch_payment_type_id; for example, a fix_declare total of 150 for id 3 becomes
            ' payment_type_qty 150 on id 3. Types without a match keep the loaded value.
            For Each dr As DataRow In dst_shift_details.Tables("payments_master").Rows

                ' The id is joined into the filter text, so the match is an expression equality on
                ' that column.
                Dim drr = dst_shift_details.Tables("fix_declare").Select("branch_payment_type_id=" & dr("branch_payment_type_id"))
                If drr.Length >= 1 Then
                    dr("payment_type_qty") = drr(0)("total")
                End If
            Next
            ' Makes the prefilled quantities the rows' original values; the save loop writes every
            ' row whatever its row state.
            dst_shift_details.AcceptChanges()
            For Each c As DataGridViewColumn In dg_payment_types.Columns
                c.Visible = False
                c.ReadOnly = True
            Next
            Me.dg_payment_types.Columns("branch_payment_type_en_name").Visible = True
            Me.dg_payment_types.Columns("branch_payment_type_en_name").DefaultCellStyle.BackColor = Color.LightGray
            Me.dg_payment_types.Columns("payment_type_rate").Visible = True
            Me.dg_payment_types.Columns("payment_type_rate").DefaultCellStyle.BackColor = Color.LightGray
            Me.dg_payment_types.Columns("payment_type_qty").Visible = True
            Me.dg_payment_types.Columns("payment_type_qty").ReadOnly = False
            Me.dg_payment_types.Columns("payment_type_qty").DefaultCellStyle.Format = Format(0D, currency_format)
            Me.dg_payment_types.Columns("total").Visible = True
            Me.dg_payment_types.Columns("total").DefaultCellStyle.Format = Format(0D, currency_format)
            Me.dg_payment_types.Columns("total").DefaultCellStyle.BackColor = Color.LightGray
            update_total_payments()

            Me.dg_payment_types.Columns("branch_payment_type_id").Visible = False
        Catch ex As Exception
            ' A load error leaves the grids and text boxes as far as they got before the failure.
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub
    ''' <summary>
    ''' Recomputes every payment row's total as quantity times rate and shows the sum; for example,
    ''' quantities 2 and 1 at rates 50 and 30 give totals 100 and 30 and a sum of 130.
    ''' </summary>
    Sub update_total_payments()
        Dim tmp As Decimal

        For Each r As DataGridViewRow In dg_payment_types.Rows
            r.Cells("total").Value = r.Cells("payment_type_qty").Value * r.Cells("payment_type_rate").Value
            tmp += r.Cells("total").Value
        Next
        txt_payment_types.Text = Format(tmp, currency_format)
    End Sub
    ''' <summary>
    ''' Only a quantity edit changes the edited row's total, but the sum is refreshed after any
    ''' edit.
    ''' </summary>
    Private Sub dg_payment_types_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dg_payment_types.CellEndEdit
        If dg_payment_types.Columns("payment_type_qty").Index = e.ColumnIndex Then
            Dim tmp As Decimal = dg_payment_types.Rows(e.RowIndex).Cells("payment_type_qty").Value * dg_payment_types.Rows(e.RowIndex).Cells("payment_type_rate").Value
            dg_payment_types.Rows(e.RowIndex).Cells("total").Value = tmp
        End If
        update_total_payments()
    End Sub
    ''' <summary>
    ''' Saves one row per denomination, then one row per payment type, then the summary. The summary
    ''' runs last, after the detail rows are written. All calls share one transaction, so a failure
    ''' rolls back the earlier rows and skips the rest.
    ''' </summary>
    Public Function update_pos_open_drawer_master() As Boolean
        ' Declared outside Try so the Catch can roll back whatever ran before the failure.
        Dim tr As SqlTransaction = Nothing
        Try
            ' Each command below is given this transaction, because SqlClient rejects a command on
            ' a connection with a pending local transaction when the command is not enlisted in
            ' it.
            tr = Connect.BeginTransaction()
            Dim cmd As New SqlClient.SqlCommand("update_pos_open_drawer_master", Connect)
            cmd.CommandType = CommandType.StoredProcedure
            ' Each denomination row is written with the quantity in the DataTable, including
            ' unchanged rows.
            For Each dr As DataRow In dst_shift_details.Tables("details").Rows
                Dim cmd_details As New SqlClient.SqlCommand("update_pos_open_drawer_details", Connect)
                cmd_details.CommandType = CommandType.StoredProcedure
                cmd_details.Transaction = tr
                cmd_details.Parameters.Add("@open_drawer_master_id", open_drawer_master_id)
                cmd_details.Parameters.Add("@denomination_id", dr("denomination_id"))
                cmd_details.Parameters.Add("@denomination_value", dr("denomination_value"))
                cmd_details.Parameters.Add("@denomination_qty", dr("qty"))
                cmd_details.Parameters.Add("@company_master_id", company_master_id)
                cmd_details.Parameters.Add("@branch_master_id", branch_master_id)
                ' The same drawer_type value is sent with the payment rows below.
                cmd_details.Parameters.Add("@drawer_type", "c")
                cmd_details.ExecuteNonQuery()
            Next
            For Each dr As DataRow In dst_shift_details.Tables("payments_master").Rows
                Dim cmd_payment As New SqlClient.SqlCommand("update_pos_open_drawer_details_payment_type", Connect)
                cmd_payment.CommandType = CommandType.StoredProcedure
                cmd_payment.Transaction = tr
                cmd_payment.Parameters.Add("@open_drawer_master_id", open_drawer_master_id)
                cmd_payment.Parameters.Add("@branch_payment_type_id", dr("branch_payment_type_id"))
                cmd_payment.Parameters.Add("@payment_type_rate", dr("payment_type_rate"))
                cmd_payment.Parameters.Add("@payment_type_qty", dr("payment_type_qty"))
                cmd_payment.Parameters.Add("@branch_master_id", branch_master_id)
                cmd_payment.Parameters.Add("@company_master_id", company_master_id)
                cmd_payment.Parameters.Add("@drawer_type", "c")
                cmd_payment.ExecuteNonQuery()
            Next
            Dim cmd_summary As New SqlClient.SqlCommand("update_pos_open_drawer_summary_payment_type", Connect)
            cmd_summary.CommandType = CommandType.StoredProcedure
            cmd_summary.Transaction = tr
            cmd_summary.Parameters.Add("@open_drawer_master_id", open_drawer_master_id)
            cmd_summary.Parameters.Add("@branch_master_id", branch_master_id)
            cmd_summary.Parameters.Add("@company_master_id", company_master_id)

            cmd_summary.ExecuteNonQuery()
            tr.Commit()
            Return True
        Catch ex As Exception
            ' tr is Nothing when BeginTransaction itself failed; a failing rollback is ignored so
            ' the message shows the original error.
            If tr IsNot Nothing Then
                Try
                    tr.Rollback()
                Catch
                End Try
            End If
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
        Return False
    End Function


    ''' <summary>
    ''' Loading comes first so that open_drawer_master_id and the grids are ready before the finder
    ''' opens.
    ''' </summary>
    Private Sub frm_redeclare_closing_drawer_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        load_shift_details()
        Me.TabPage1.Dispose()
        ' Calls the finder handler directly, so the finder opens as soon as the form loads,
        ' without a click.
        Me.btn_drawers_Click(sender, New System.EventArgs())
    End Sub

    Private Sub dg_open_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dg_open.CellEndEdit
        If dg_open.Columns("qty").Index = e.ColumnIndex Then
            dg_open.Rows(e.RowIndex).Cells("total").Value = dg_open.Rows(e.RowIndex).Cells("qty").Value * dg_open.Rows(e.RowIndex).Cells("denomination_value").Value
        End If
        update_total()
    End Sub

    ''' <summary>
    ''' Keeps a row total current as its quantity changes; the qty column check also stops the
    ''' handler from acting on its own write to the total cell.
    ''' </summary>
    Private Sub dg_open_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles dg_open.CellValueChanged
        If dg_open.Columns("qty").Index = e.ColumnIndex Then
            dg_open.Rows(e.RowIndex).Cells("total").Value = dg_open.Rows(e.RowIndex).Cells("qty").Value * dg_open.Rows(e.RowIndex).Cells("denomination_value").Value
        End If
    End Sub

    ''' <summary>
    ''' Recomputes every cash row's total as qty times denomination_value and shows the sum; for
    ''' example, 4 notes of 20 and 3 of 5 give 80 and 15, so 95.
    ''' </summary>
    Sub update_total()
        Dim tmp As Decimal
        For Each r As DataGridViewRow In dg_open.Rows
            r.Cells("total").Value = r.Cells("qty").Value * r.Cells("denomination_value").Value
            tmp += r.Cells("total").Value
        Next
        txt_total_cash.Text = Format(tmp, currency_format)
    End Sub

    Private Sub btn_close_Click(sender As Object, e As EventArgs) Handles btn_close.Click
        ' On a form shown with ShowDialog, setting DialogResult closes the form and returns Cancel
        ' to the caller.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub
    Sub Print_Shift()
        ' Takes the value column of the first row returned for the cashier printer parameter, and
        ' uses the empty default when that value is null.
        Dim cashier_printer_name As String = IsNull(get_sys_pos_parameter(BranchParameters.Cashier_Printer_Name, False)(0)("value"), "")
        Dim _LocalReport As New LocalReport
    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Save errors are reported inside the call and not rethrown; this stops before printing
        ' when the save did not complete.
        If Not update_pos_open_drawer_master() Then Exit Sub
        Print_Shift()
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btn_drawers_Click(sender As Object, e As EventArgs) Handles btn_drawers.Click
        ' The finder lists drawer id, employee id and day id from pos_open_drawer_master, and
        ' Using disposes it once the choice has been read.
        Using frm As New pop_find
        frm.Find("select open_drawer_master_id ,emp_id,pos_shift_id ",
                           "pos_open_drawer_master", "", "", 0, {"open_drawer_master_id:Drawer ID", "emp_id:Employee ID", "pos_shift_id:Day ID"})

        ' On OK, the chosen row's three ids go to a new frm_closing_drawer shown without a modal
        ' wait, and this form's result is set to OK, so this form closes if it was shown modally.
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim frm_cls As New frm_closing_drawer
            frm_cls.open_drawer_master_id = CInt(frm.DataGridRow.Cells("open_drawer_master_id").Value)
            frm_cls.pos_shift_id = CInt(frm.DataGridRow.Cells("pos_shift_id").Value)
            frm_cls.emp_id = CInt(frm.DataGridRow.Cells("emp_id").Value)
            frm_cls.Show()
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        End If
        End Using
    End Sub

    Private Sub TabPage1_Click(sender As Object, e As EventArgs) Handles TabPage1.Click

    End Sub
End Class
