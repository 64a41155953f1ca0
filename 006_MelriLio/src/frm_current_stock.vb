''' <summary>
''' Shows one item's stock movements for a chosen branch and warehouse from a start date, with a
''' running on-hand balance and a cost per unit for each movement. On load it fills the branch list,
''' then the warehouses of the selected branch, moves the date back two months and runs Load_stock.
''' Load_stock calls a stored procedure, binds its result to the grid, then works out the balances
''' row by row. A change of branch, warehouse, date or item id reruns Load_stock. The last result is
''' kept so the report button prints the same rows. Double-clicking a row opens the source
''' document's form.
''' </summary>
Public Class frm_current_stock
    ''' <summary>
    ''' Holds the most recent Load_stock result. Each call replaces it, and Button5 hands it to the
    ''' report as its data source.
    ''' </summary>
    Dim dst_item_current_stock_details As DataSet
    Sub load_branch_master()
        Try
            Dim cn As SqlClient.SqlConnection = conn.Get_Connection()

            ' Only branches of the current company_master_id are listed.
            Dim sql = "select * from sys_branch_master where company_master_id=@company_master_id"
            Dim cmd As New SqlClient.SqlCommand(sql, cn)
            cmd.CommandType = CommandType.Text

            cmd.Parameters.Add("@company_master_id", company_master_id)
            Dim da As New SqlClient.SqlDataAdapter(cmd)
            Dim ds As New DataSet
            da.Fill(ds, "sys_branch_master")


            ' The connection is closed before the combo is bound, because Fill has already copied
            ' the rows into ds.
            If Not IsNothing(cn) Then
                If cn.State = ConnectionState.Open Then
                    ' Clear connection pool
                    SqlClient.SqlConnection.ClearAllPools()
                    ' Close connection
                    cn.Close()
                End If
                'Dispose connection
                cn.Dispose()
            End If
            cmd.Dispose()

            cmb_branch_master.DataSource = ds.Tables("sys_branch_master")
            ' The shown branch name follows Selected_Language, while the value stays
            ' branch_master_id.
            If Selected_Language = "arabic" Then
                cmb_branch_master.DisplayMember = "branch_master_ar_name"
            Else
                cmb_branch_master.DisplayMember = "branch_master_en_name"
            End If

            cmb_branch_master.ValueMember = "branch_master_id"
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)

        End Try
    End Sub
    Sub load_warehouse()
        Try
            ' Each warehouse row also carries an on_hand column fixed at 0.000. Rows are limited
            ' to the selected branch and company, and the query runs on the shared Connect
            ' connection.
            Dim sql = "select * ,0.000 as on_hand from inventory_master where branch_master_id=@branch_master_id and company_master_id=@company_master_id"
            Dim cmd4 As New SqlClient.SqlCommand(sql, Connect)
            cmd4.CommandType = CommandType.Text
            cmd4.Parameters.Add("@company_master_id", company_master_id)
            ' On the first call after load_branch_master, this is the first bound branch row.
            cmd4.Parameters.Add("@branch_master_id", cmb_branch_master.SelectedValue)
            Dim da4 As New SqlClient.SqlDataAdapter(cmd4)

            Dim ds4 As New DataSet
            da4.Fill(ds4, "inventory_master")


            cmb_warehouse.DataSource = ds4.Tables("inventory_master")
            cmb_warehouse.DisplayMember = "inventory_master_name"
            cmb_warehouse.ValueMember = "inventory_master_id"

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub cmb_branch_master_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_branch_master.SelectedValueChanged, cmb_warehouse.SelectedValueChanged
        If IsNumeric(cmb_branch_master.SelectedValue) Then
            ' Only a new branch reloads the warehouses (reloading them on a warehouse pick undid the
            ' pick and re-entered here); the stock loads once a warehouse id is chosen.
            If sender Is cmb_branch_master Then load_warehouse()
            If IsNumeric(cmb_warehouse.SelectedValue) Then Load_stock()

        End If
    End Sub


    Sub Load_stock()
        Try

            ' A new DataSet on each call keeps old rows out of the grid and the report.
            dst_item_current_stock_details = New DataSet()
            Dim sql = "load_item_current_stock_details"

            Dim cmd As New SqlClient.SqlCommand(sql, Connect)
            cmd.CommandType = CommandType.StoredProcedure


            ' The date is sent as text in the date_frmt format.
            cmd.Parameters.Add("@fromdate", Format(dt_date.Value, date_frmt))
            cmd.Parameters.Add("@inventory_master_id", cmb_warehouse.SelectedValue)
            cmd.Parameters.Add("@branch_master_id", cmb_branch_master.SelectedValue)

            cmd.Parameters.Add("@item_master_id", CInt(IsNull(txt_item_id.Text, 0)))

            Dim sqlda As SqlClient.SqlDataAdapter
            sqlda = New SqlClient.SqlDataAdapter(cmd)


            sqlda.Fill(dst_item_current_stock_details, "load_item_current_stock_details")
            DataGridView1.DataSource = dst_item_current_stock_details
            DataGridView1.DataMember = "load_item_current_stock_details"

            ' These helper columns are hidden. Item and unit names appear once, in the labels
            ' below.
            DataGridView1.Columns("sort").Visible = False
            DataGridView1.Columns("document_type_id").Visible = False
            DataGridView1.Columns("item_name").Visible = False

            DataGridView1.Columns("unit_name").Visible = False
            DataGridView1.Columns("avg_cost").DefaultCellStyle.Format = "0.000"

            ' With no rows the labels are left as they were, so they can still show the previous
            ' item.
            If dst_item_current_stock_details.Tables.Count > 0 AndAlso dst_item_current_stock_details.Tables(0).Rows.Count > 0 Then
                lbl_item_name.Text = IsNull(dst_item_current_stock_details.Tables(0).Rows(0)("item_name"), "")
                lbl_unit.Text = IsNull(dst_item_current_stock_details.Tables(0).Rows(0)("unit_name"), "")

            End If
            ' The grid is sorted by date first so the running balance adds up in date order.
            DataGridView1.Sort(DataGridView1.Columns("doc_date"), System.ComponentModel.ListSortDirection.Ascending)
            'Calculate and display running balances.
            Dim on_hand_balance As Decimal
            For Each row As DataGridViewRow In DataGridView1.Rows
                ' With rows in=10, out=4, then in=5, on_hand reads 10, 6, 11.
                on_hand_balance = on_hand_balance + IsNull(row.Cells("stock_in").Value, 0) - IsNull(row.Cells("stock_out").Value, 0)

                row.Cells("on_hand").Value = on_hand_balance

                ' Cost per unit is value divided by the quantity moved. For example, value 30 with
                ' stock_in 12 gives 2.500.
                If IsNull(row.Cells("stock_in").Value, 0) > 0 Then
                    row.Cells("avg_cost").Value = IsNull(row.Cells("value").Value, 0) / IsNull(row.Cells("stock_in").Value, 0)

                End If
                ' When a row has both in and out, this branch runs last, so the out quantity sets
                ' the cost.
                If IsNull(row.Cells("stock_out").Value, 0) > 0 Then
                    row.Cells("avg_cost").Value = IsNull(row.Cells("value").Value, 0) / IsNull(row.Cells("stock_out").Value, 0)

                End If
            Next
            ' Ends any edit in progress so the values written above stay in their cells.
            DataGridView1.EndEdit()
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)


        End Try
    End Sub
    ''' <summary>
    ''' Every date change reloads, including the change made during form load.
    ''' </summary>
    Private Sub dt_date_ValueChanged(sender As Object, e As EventArgs) Handles dt_date.ValueChanged
        Load_stock()
    End Sub

    Private Sub frm_current_stock_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        load_branch_master()
        load_warehouse()
        ' The start date becomes two months before the picker's current value. This assignment
        ' also fires dt_date_ValueChanged.
        dt_date.Value = DateAdd(DateInterval.Month, -2, dt_date.Value)
        Load_stock()


    End Sub

    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        If Not IsNothing(DataGridView1.CurrentRow) Then
            Dim document_type_id As Object = DataGridView1.CurrentRow.Cells("document_type_id").Value
            ' Only GRN (5), transfer (10) and closing store (9) rows open a form. Each gets the
            ' row's doc_ref, and other types do nothing.
            If document_type_id = 5 Then 'grn
                Dim myfrm As New frm_pos_expenses
                myfrm.Show()
                myfrm.load_data()

                myfrm.select_grn(DataGridView1.CurrentRow.Cells("doc_ref").Value)
            ElseIf document_type_id = 10 Then 'transfere
                Dim myfrm As New frm_inv_transfer
                myfrm.Show()
                myfrm.select_transfere_document(DataGridView1.CurrentRow.Cells("doc_ref").Value)
            ElseIf document_type_id = 9 Then 'closing store

                Dim myfrm As New frm_closing_stock
                myfrm.Show()
                myfrm.load_closing_store_header(DataGridView1.CurrentRow.Cells("doc_ref").Value)
            End If
        End If
    End Sub

    Private Sub btn_next_Click(sender As Object, e As EventArgs) Handles btn_next.Click
        If IsNumeric(txt_item_id.Text) Then
            ' A numeric string plus 1 is added as a number, so "5" becomes "6". Any other text
            ' restarts at item 1.
            txt_item_id.Text += 1
        Else
            txt_item_id.Text = 1

        End If
        Load_stock()

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If IsNumeric(txt_item_id.Text) Then
            ' No lower bound is applied, so item 1 steps down to 0.
            txt_item_id.Text -= 1
        Else
            txt_item_id.Text = 1

        End If
        Load_stock()

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Load_stock()
    End Sub

    Private Sub txt_item_id_KeyDown(sender As Object, e As KeyEventArgs) Handles txt_item_id.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter in the item box reloads the same way as Button3.
            Button3_Click(sender, New EventArgs)
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim myfrm As New fnd_item_master
        ' The item id is taken only when the lookup returns OK with a selected row.
        If myfrm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If Not IsNothing(myfrm.selected_record) Then
                txt_item_id.Text = myfrm.selected_record.Cells("item_master_id").Value
                Load_stock()
            End If
        End If
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        ' The report reads the stored DataSet and shows the date, branch and warehouse text as
        ' parameters.
        Dim cls As New rpt_load_item_current_stock_details
        Dim frm_view As New frm_report_viewer(Nothing)
        frm_view.CrystalReportViewer1.ReportSource = cls
        cls.SetDataSource(dst_item_current_stock_details)
        cls.SetParameterValue("fromdate", dt_date.Value)
        cls.SetParameterValue("branch", cmb_branch_master.Text)
        cls.SetParameterValue("warhouse", cmb_warehouse.Text)

        frm_view.Show()
    End Sub
End Class
