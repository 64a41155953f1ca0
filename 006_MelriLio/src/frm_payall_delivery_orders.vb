''' <summary>
''' Lists the caller's delivery orders that are not yet paid, lets the user tick orders, and shows
''' the ticked total on btn_total. Entering a row loads that order's bill and delivery address.
''' Form_Loaded is set at the end of Load, so grid and checkbox events raised during binding do
''' nothing. Clicking the total checks a privilege, copies the dataset keeping only ticked rows, and
''' hands it with open_drawer_master_id to frm_multi_payment. Afterwards it reloads the grid and
''' closes with Cancel.
''' </summary>
Public Class frm_payall_delivery_orders
    ''' <summary>
    ''' The caller must set this before showing the form, because Load reads Tables(0) and binds the
    ''' grid to "drivers" without a null check.
    ''' </summary>
    Public dst_orders As DataSet = Nothing
    Public open_drawer_master_id As Integer
    Private Form_Loaded As Boolean = False
    Private Sub DataGridView1_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged
        If Not Form_Loaded Then Return
        ' The total is rebuilt from every row on each change, with a null amount counting as 0.
        ' For example, ticked amounts of 2.5 and 1.0 give 3.5.
        Dim total_select As Decimal
        For Each row As DataGridViewRow In DataGridView1.Rows
            If CBool(row.Cells("select").Value) Then
                total_select += mymodule.IsNull(row.Cells("job_order_amt").Value, 0)
            End If
        Next
        btn_total.Text = Format(total_select, mymodule.currency_format)
    End Sub

    Private Sub frm_payall_delivery_orders_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Paid rows are only marked Deleted here, and AcceptChanges then removes them, so the grid
        ' shows only unpaid orders.
        For Each dr As DataRow In dst_orders.Tables(0).Rows
            If CBool(dr("paid_status")) Then
                dr.Delete()
            End If
        Next
        dst_orders.AcceptChanges()
        DataGridView1.DataSource = dst_orders
        DataGridView1.DataMember = "drivers"
        ' Every column is hidden and locked first, then only the listed ones are shown again,
        ' which leaves "select" as the only editable column.
        For Each col As DataGridViewColumn In DataGridView1.Columns
            col.Visible = False
            col.ReadOnly = True
        Next
        DataGridView1.Columns("select").Visible = True
        DataGridView1.Columns("select").ReadOnly = False
        DataGridView1.Columns("time").Visible = True
        DataGridView1.Columns("job_order_id").Visible = True
        DataGridView1.Columns("time").DefaultCellStyle.Format = "HH:mm"
        DataGridView1.Columns("status").Visible = False
        DataGridView1.Columns("branch_master_id").Visible = False
        DataGridView1.Columns("paid_status").Visible = False
        DataGridView1.Columns("job_order_amt").Visible = True
        Form_Loaded = True
    End Sub
    Private Sub DataGridView1_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellEnter
        If Not Form_Loaded Then Return
        ' A click into the select column flips the tick. EndEdit commits it so CellValueChanged
        ' updates the total at once.
        If DataGridView1.Columns.Item(e.ColumnIndex).HeaderText = "select" Then
            Select Case DirectCast(DataGridView1.Rows(e.RowIndex).Cells("select").Value, Boolean)
                Case False
                    DataGridView1.Rows(e.RowIndex).Cells("select").Value = True
                    DataGridView1.EndEdit()
                    Exit Select
                Case True
                    DataGridView1.Rows(e.RowIndex).Cells("select").Value = False
                    DataGridView1.EndEdit()
            End Select

        End If
        ' Any cell entered, not only select, reloads Usr_bill1 for that row's job order and
        ' branch.
        Usr_bill1.job_order_id = DataGridView1.Rows(e.RowIndex).Cells("job_order_id").Value
        Usr_bill1.load_new(Nothing, DataGridView1.Rows(e.RowIndex).Cells("branch_master_id").Value)
        Dim dt_temp As DataTable = Usr_bill1.dst_bill.Tables("delivery")
        ' The old bindings must be cleared first, because adding a second Text binding to the same
        ' control throws.
        txt_block.DataBindings.Clear()
        txt_building.DataBindings.Clear()
        txt_city.DataBindings.Clear()
        txt_flat.DataBindings.Clear()
        txt_mobile.DataBindings.Clear()
        txt_name.DataBindings.Clear()
        txt_phone.DataBindings.Clear()
        txt_road.DataBindings.Clear()

        txt_block.DataBindings.Add("Text", dt_temp, "block")
        txt_building.DataBindings.Add("Text", dt_temp, "building")
        txt_city.DataBindings.Add("Text", dt_temp, "city_en_name")
        txt_flat.DataBindings.Add("Text", dt_temp, "flat")
        txt_mobile.DataBindings.Add("Text", dt_temp, "mobile")
        txt_name.DataBindings.Add("Text", dt_temp, "customer_name_en")
        txt_phone.DataBindings.Add("Text", dt_temp, "phone")
        txt_road.DataBindings.Add("Text", dt_temp, "road")
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        If Not Form_Loaded Then Return
        For Each row As DataGridViewRow In DataGridView1.Rows
            ' CheckState is stored in the cell, so Checked ticks every row and Unchecked clears
            ' them all.
            row.Cells("select").Value = CheckBox1.CheckState
        Next
        DataGridView1.EndEdit()
        dst_orders.AcceptChanges()
    End Sub

    Private Sub btn_total_Click(sender As Object, e As EventArgs) Handles btn_total.Click
        ' Without the collect-sales privilege the click does nothing. This check runs before the
        ' Form_Loaded guard.
        If Not CBool(mymodule.get_emp_privilage(mymodule.Privilage_parameters.Collect_Sales_From_Customer, Nothing)(0).item("sys_privilage_value")) Then Return
        If Not Form_Loaded Then Return
        Dim frm As New frm_multi_payment
        ' A copy is used so that deleting the unticked rows for payment leaves this form's grid
        ' untouched.
        frm.dst_orders = dst_orders.Copy
        frm.open_drawer_master_id = open_drawer_master_id
        For Each dr As DataRow In frm.dst_orders.Tables(0).Rows
            If Not CBool(dr("select")) Then
                dr.Delete()
            End If
        Next
        frm.dst_orders.AcceptChanges()
        frm.ShowDialog()
        frm.Dispose()
        ' Load runs again to drop paid rows and rebind the grid. Setting DialogResult then closes
        ' this modal form with Cancel.
        frm_payall_delivery_orders_Load(sender, New EventArgs)
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub btn_close_Click(sender As Object, e As EventArgs) Handles btn_close.Click
        Me.Close()
    End Sub

    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles ToolStripButton6.Click
        mymodule.Display_Desktop()
    End Sub

    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs) Handles ToolStripButton7.Click
        code.Keyboard_Show()
    End Sub
End Class
