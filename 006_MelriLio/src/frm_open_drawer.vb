' Records the count of each cash denomination and payment type placed in a point-of-sale drawer
' when it is opened for a shift, then saves it and can print it. load_shift_details fills one
' DataSet from a stored procedure that returns four result sets, binds two grids to it, and copies
' previously saved quantities into the editable rows. Cell handlers clean up typed input and
' recompute each row total and both grand totals. Saving inserts the drawer master row if none
' exists yet, writes every denomination and payment-type row, and then reloads. The DataSet and
' open_drawer_master_id are shared between loading, saving and printing, so loading must happen
' before any save.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports MelriLio.code
Public Class frm_open_drawer
    ''' <summary>
    ''' Set by the caller before the form loads, because it is the key passed to the load procedure.
    ''' </summary>
    Public pos_shift_id As Integer
    ''' <summary>
    ''' Zero means no master row exists yet, and the next save inserts one and stores its new id
    ''' here. Loading overwrites it from the header row when one is returned.
    ''' </summary>
    Public open_drawer_master_id As Integer
    Dim dst_shift_details As DataSet
    ''' <summary>
    ''' Set by update_pos_open_drawer_master after it has already shown the error, so the button
    ''' handlers can stop without doing more work.
    ''' </summary>
    Dim save_failed As Boolean
    Public emp_id As Integer
    ''' <summary>
    ''' When True, a successful save sets DialogResult to OK, which closes the form if it was shown
    ''' modally.
    ''' </summary>
    Public pos_message As Boolean

    ''' <summary>
    ''' Rebuilds the DataSet and both grids from the database, discarding any unsaved edits in the
    ''' grids.
    ''' </summary>
    Public Sub load_shift_details()


        Try

            dst_shift_details = New DataSet
            Dim cmd As New SqlClient.SqlCommand("load_pos_shift_master_details", Connect)
            cmd.Parameters.Clear()
            cmd.CommandText = "load_pos_shift_master_details"
            cmd.CommandType = CommandType.StoredProcedure

            cmd.Parameters.Add("@pos_shift_id", pos_shift_id)
            cmd.Parameters.Add("@company_master_id", company_master_id)
            cmd.Parameters.Add("@branch_master_id", branch_master_id)
            cmd.Parameters.Add("@sys_pos_id", pos_id)
            cmd.Parameters.Add("@open_drawer_master_id", open_drawer_master_id)

            Dim ada As New SqlClient.SqlDataAdapter(cmd)
            ' Fill names the extra result sets by position, and the lines below rename them. The
            ' procedure must therefore return header, details, payments and payments_master in
            ' that order.
            ada.Fill(dst_shift_details, "load_pos_shift_master_details")
            dst_shift_details.Tables(0).TableName = "header"
            dst_shift_details.Tables(1).TableName = "details"
            dst_shift_details.Tables(2).TableName = "payments"
            dst_shift_details.Tables(3).TableName = "payments_master"

            ' With no header row the text boxes keep their old values and open_drawer_master_id is
            ' not changed.
            If dst_shift_details.Tables("header").Rows.Count > 0 Then
                txt_pos_name.Text = dst_shift_details.Tables("header").Rows(0)("sys_pos_name")

                txt_system_date.Text = Format(CType(dst_shift_details.Tables("header").Rows(0)("pos_shift_date"), Date), date_frmt)
                txt_user_name.Text = dst_shift_details.Tables("header").Rows(0)("emp_name")
                open_drawer_master_id = IsNull(dst_shift_details.Tables("header").Rows(0)("open_drawer_master_id"), 0)
            End If

            dg_open.DataSource = dst_shift_details
            dg_open.DataMember = "details"
            ' Every column is hidden and made read-only, and then only the four shown below are
            ' made visible. Of those, only qty can be edited.
            For Each column As DataGridViewColumn In dg_open.Columns
                column.Visible = False
                column.ReadOnly = True
            Next
            dg_open.Columns("denomination_en_name").Visible = True
            dg_open.Columns("denomination_en_name").DefaultCellStyle.BackColor = Color.LightGray
            dg_open.Columns("denomination_value").Visible = True
            dg_open.Columns("denomination_value").DefaultCellStyle.BackColor = Color.LightGray
            dg_open.Columns("qty").Visible = True
            dg_open.Columns("qty").ReadOnly = False
            dg_open.Columns("total").Visible = True
            dg_open.Columns("total").DefaultCellStyle.Format = Format(0D, currency_format)
            dg_open.Columns("total").DefaultCellStyle.BackColor = Color.LightGray


            ' The header rows carry the saved quantity for each denomination_id. Each details row
            ' takes the first match. For example, a details row with denomination_id 5 gets qty 3
            ' from a header row with denomination_id 5 and denomination_qty 3. A row with no match
            ' keeps its loaded qty.
            For Each dr As DataRow In dst_shift_details.Tables("details").Rows
                Dim rows As DataRow() = dst_shift_details.Tables("header").Select("denomination_id=" & dr("denomination_id"))
                If rows.Length > 0 Then
                    dr("qty") = rows(0)("denomination_qty")
                End If
            Next

            ' Recomputes every row total and the cash total after the copied quantities are in
            ' place.
            update_total_denom()


            dg_payment_types.DataSource = dst_shift_details
            dg_payment_types.DataMember = "payments_master"
            For Each column As DataGridViewColumn In dg_payment_types.Columns
                column.Visible = False
                column.ReadOnly = True
            Next
            dg_payment_types.Columns("branch_payment_type_en_name").Visible = True
            dg_payment_types.Columns("branch_payment_type_en_name").DefaultCellStyle.BackColor = Color.LightGray
            dg_payment_types.Columns("payment_type_rate").Visible = True
            dg_payment_types.Columns("payment_type_rate").DefaultCellStyle.BackColor = Color.LightGray
            dg_payment_types.Columns("payment_type_qty").Visible = True
            dg_payment_types.Columns("payment_type_qty").ReadOnly = False
            dg_payment_types.Columns("total").Visible = True
            dg_payment_types.Columns("total").DefaultCellStyle.Format = Format(0D, currency_format)
            dg_payment_types.Columns("total").DefaultCellStyle.BackColor = Color.LightGray

            ' Applies the same matching to payment types: saved quantities in payments are copied
            ' into payments_master by branch_payment_type_id.
            For Each dr As DataRow In dst_shift_details.Tables("payments_master").Rows
                Dim rows As DataRow() = dst_shift_details.Tables("payments").Select("branch_payment_type_id=" & dr("branch_payment_type_id"))
                If rows.Length > 0 Then
                    dr("payment_type_qty") = rows(0)("payment_type_qty")
                End If
            Next
            update_total_payments()
            dg_payment_types.Columns("branch_payment_type_id").Visible = False
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try


    End Sub


    ''' <summary>
    ''' Saves the drawer: the master row on first save only, then one stored-procedure call for each
    ''' denomination row and each payment-type row.
    ''' </summary>
    Public Sub update_pos_open_drawer_master()
        save_failed = False

        Try
            Dim sql As String

            Dim cmd As New SqlClient.SqlCommand(sql, Connect)
            ' The master insert runs only when no master row exists. Later saves reuse the id and
            ' only rewrite the detail rows.
            If open_drawer_master_id = 0 Then

                    ' The next id is the branch and company maximum plus one, for example 41
                    ' becomes 42, and it is 1 when no rows exist. updlock and holdlock inside the
                    ' transaction keep two drawers opened at once from taking the same number. The
                    ' status is 1 and the open time is the server clock.
                    sql = "
begin tran;
set @open_drawer_master_id = (select isnull(max(open_drawer_master_id),0)+1 from pos_open_drawer_master with (updlock, holdlock) where  branch_master_id=@branch_master_id and company_master_id=@company_master_id);


insert into pos_open_drawer_master (open_drawer_master_id,pos_shift_id,emp_id,sys_pos_id,status," & _
                "open_time,branch_master_id,company_master_id,sales_date) values (@open_drawer_master_id,@pos_shift_id,@emp_id,@sys_pos_id,1,(getdate()),@branch_master_id,@company_master_id,@sales_date);
commit tran;

"

                    cmd = New SqlClient.SqlCommand(sql, Connect)
                    cmd.CommandType = CommandType.Text
                    ' InputOutput lets the id computed inside the batch be read back after
                    ' execution.
                    cmd.Parameters.Add("@open_drawer_master_id", SqlDbType.Int).Direction = ParameterDirection.InputOutput
                    cmd.Parameters("@open_drawer_master_id").Value = open_drawer_master_id
                    cmd.Parameters.Add("@pos_shift_id", pos_shift_id)
                    cmd.Parameters.Add("@emp_id", emp_id)
                    cmd.Parameters.Add("@sys_pos_id", pos_id)
                    cmd.Parameters.Add("@branch_master_id", branch_master_id)
                    cmd.Parameters.Add("@company_master_id", company_master_id)
                    cmd.Parameters.Add("@sales_date", Format(CType(Sales_Date, Date), date_frmt))
                    cmd.ExecuteNonQuery()
                    open_drawer_master_id = cmd.Parameters("@open_drawer_master_id").Value

            End If


            ' Every details row is sent, including rows whose qty is zero, with drawer type "o".
            ' Each call runs on its own, so rows written before a failing call stay written.
            For Each dr As DataRow In dst_shift_details.Tables("details").Rows
                cmd = New SqlClient.SqlCommand("update_pos_open_drawer_details", Connect)
                cmd.CommandType = CommandType.StoredProcedure
                cmd.Parameters.Add("@open_drawer_master_id", open_drawer_master_id)
                cmd.Parameters.Add("@denomination_id", dr("denomination_id"))
                cmd.Parameters.Add("@denomination_value", dr("denomination_value"))
                cmd.Parameters.Add("@denomination_qty", dr("qty"))
                cmd.Parameters.Add("@branch_master_id", branch_master_id)
                cmd.Parameters.Add("@company_master_id", company_master_id)
                cmd.Parameters.Add("@drawer_type", "o")
                cmd.ExecuteNonQuery()
            Next

            For Each dr As DataRow In dst_shift_details.Tables("payments_master").Rows
                cmd = New SqlClient.SqlCommand("update_pos_open_drawer_details_payment_type", Connect)
                cmd.CommandType = CommandType.StoredProcedure
                cmd.Parameters.Add("@open_drawer_master_id", open_drawer_master_id)
                cmd.Parameters.Add("@branch_payment_type_id", dr("branch_payment_type_id"))
                cmd.Parameters.Add("@payment_type_rate", dr("payment_type_rate"))
                cmd.Parameters.Add("@payment_type_qty", dr("payment_type_qty"))
                cmd.Parameters.Add("@branch_master_id", branch_master_id)
                cmd.Parameters.Add("@company_master_id", company_master_id)
                cmd.Parameters.Add("@drawer_type", "o")
                cmd.ExecuteNonQuery()
            Next

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            save_failed = True
        End Try

    End Sub

    ''' <summary>
    ''' Loads the data, selects TabPage2 and disposes TabPage1, so only the second page remains.
    ''' </summary>
    Private Sub frm_open_drawer_Load(sender As Object, e As EventArgs) Handles Me.Load
        load_shift_details()
        TabControl1.SelectedTab = TabPage2
        TabPage1.Dispose()
    End Sub

    Private Sub dg_open_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dg_open.CellEndEdit

    End Sub

    ''' <summary>
    ''' Reacts only to changes in qty. The row total is qty times denomination value, for example 4
    ''' × 50 = 200, with empty cells counted as 0.
    ''' </summary>
    Private Sub dg_open_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles dg_open.CellValueChanged
        If dg_open.Columns("qty").Index = e.ColumnIndex Then
            Dim tot As Decimal = IsNull(dg_open.Rows(e.RowIndex).Cells("qty").Value, 0) * IsNull(dg_open.Rows(e.RowIndex).Cells("denomination_value").Value, 0)
            dg_open.Rows(e.RowIndex).Cells("total").Value = tot
            update_total_denom()
        End If
    End Sub

    ''' <summary>
    ''' Recomputes every row instead of only the edited one, so the cash total always matches the
    ''' whole grid.
    ''' </summary>
    Sub update_total_denom()
        Dim total_cash As Decimal
        For Each row As DataGridViewRow In dg_open.Rows
            row.Cells("total").Value = IsNull(row.Cells("qty").Value, 0) * IsNull(row.Cells("denomination_value").Value, 0)
            total_cash += row.Cells("total").Value
        Next
        txt_total_cash.Text = Format(total_cash, currency_format)
    End Sub

    ''' <summary>
    ''' Row total is payment_type_qty times payment_type_rate, for example 2 × 25.5 = 51, and the
    ''' sum goes to txt_payment_types.
    ''' </summary>
    Sub update_total_payments()
        Dim total_cash As Decimal
        For Each row As DataGridViewRow In dg_payment_types.Rows
            row.Cells("total").Value = IsNull(row.Cells("payment_type_qty").Value, 0) * IsNull(row.Cells("payment_type_rate").Value, 0)
            total_cash += row.Cells("total").Value
        Next
        txt_payment_types.Text = Format(total_cash, currency_format)

    End Sub

    Private Sub btn_close_Click(sender As Object, e As EventArgs) Handles btn_close.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Save button: saves, stops if the save failed, then reloads so the grids and
    ''' open_drawer_master_id reflect what was stored.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        update_pos_open_drawer_master()
        If save_failed Then Exit Sub
        load_shift_details()
        update_total_denom()
        update_total_payments()
        ' When pos_message is True, OK is returned to the caller after a successful save.
        If pos_message = True Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If

    End Sub

    ''' <summary>
    ''' Print button: saves first through Button3_Click and prints nothing if that save failed.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Button3_Click(sender, New System.EventArgs)
        If save_failed Then Exit Sub
        ' The report draws on the header table plus the company and branch address data.
        Dim cr As ReportDocument = New rpt_open_drawer
        cr.Database.Tables("header").SetDataSource(dst_shift_details.Tables("header"))
        cr.Database.Tables("companyaddress").SetDataSource(dst_company_details)
        cr.Database.Tables("branchaddress").SetDataSource(dst_branches_details)

        ' The printer comes from the cashier printer parameter, with an empty name when the value
        ' is null.
        cr.PrintOptions.PrinterName = IsNull(get_sys_pos_parameter(BranchParameters.Cashier_Printer_Name, False)(0)("value"), "")
        ' Prints one collated copy. Zero start and end pages print all pages.
        cr.PrintToPrinter(1, True, 0, 0)
    End Sub

    ''' <summary>
    ''' Updates the edited row total when a payment quantity edit ends, and refreshes the payments
    ''' grand total after any edit ends.
    ''' </summary>
    Private Sub dg_payment_types_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dg_payment_types.CellEndEdit
        If dg_payment_types.Columns("payment_type_qty").Index = e.ColumnIndex Then
            Dim tot As Decimal = dg_payment_types.Rows(e.RowIndex).Cells("payment_type_qty").Value * dg_payment_types.Rows(e.RowIndex).Cells("payment_type_rate").Value
            dg_payment_types.Rows(e.RowIndex).Cells("total").Value = tot
        End If
        update_total_payments()
    End Sub

    ''' <summary>
    ''' Replaces non-numeric or negative qty input with 0 before it reaches the bound column. For
    ''' example, "abc" and "-3" both become 0, while "7" is parsed normally. Row -1, the header row,
    ''' is ignored.
    ''' </summary>
    Private Sub dg_open_CellParsing(sender As Object, e As DataGridViewCellParsingEventArgs) Handles dg_open.CellParsing
        If e.RowIndex <> -1 Then
            If (e.ColumnIndex = dg_open.Columns("qty").Index) Then
                If Not IsNumeric(e.Value) Then
                    Dim zeroValue As Integer = 0
                    e.Value = zeroValue
                    e.ParsingApplied = True
                ElseIf IsNumeric(e.Value) Then
                    If e.Value < 0 Then
                        Dim zeroValue As Integer = 0
                        e.Value = zeroValue
                        e.ParsingApplied = True
                    End If
                End If
            End If
        End If


    End Sub

    ''' <summary>
    ''' Same rule for payment quantities, but zero is supplied as a Decimal, so non-negative
    ''' fractional input such as "2.5" is left to normal parsing.
    ''' </summary>
    Private Sub dg_payment_types_CellParsing(sender As Object, e As DataGridViewCellParsingEventArgs) Handles dg_payment_types.CellParsing
        If e.RowIndex <> -1 Then
            If (e.ColumnIndex = dg_payment_types.Columns("payment_type_qty").Index) Then
                If Not IsNumeric(e.Value) Then
                    Dim zeroValue As Decimal = 0.00
                    e.Value = zeroValue
                    e.ParsingApplied = True
                ElseIf IsNumeric(e.Value) Then
                    If e.Value < 0 Then
                        Dim zeroValue As Decimal = 0.00
                        e.Value = zeroValue
                        e.DesiredType.GetType()
                        e.ParsingApplied = True
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the on-screen keyboard provided by the code module.
    ''' </summary>
    Private Sub btnkeyboard_Click(sender As Object, e As EventArgs) Handles btnkeyboard.Click
        code.Keyboard_Show()
    End Sub
End Class
