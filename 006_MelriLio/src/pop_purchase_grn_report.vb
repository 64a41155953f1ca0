' Builds a filtered purchase report for purchase documents of type 5 and shows it in a Crystal
' Reports viewer. Three picker buttons fill text boxes: comma-separated supplier ids,
' comma-separated item ids, and one employee id. The preview handler reads those boxes, the status
' radio and the two date pickers. It appends matching SQL filters with bound parameters, fills a
' DataSet, picks one of four report layouts by radio button, and opens the result in a new viewer
' form.
Imports CrystalDecisions.CrystalReports.Engine
Public Class pop_purchase_grn_report
    ''' <summary>
    ''' Turns the rows picked in the multi-item dialog into one comma-separated id list, for example
    ''' ids 4 and 9 become "4,9". The preview handler later splits that list back into parameters.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim pop As New fnd_multi_item_master
        Dim selected_items As String
        If pop.ShowDialog = Windows.Forms.DialogResult.OK Then
            For Each r As DataRow In pop.selected_item_dataset.Tables(0).Rows
                ' selected_items starts as Nothing, so the first id is assigned without a leading
                ' comma. If the dialog returns no rows, the text box is set to Nothing, which
                ' leaves it empty and drops the item filter.
                If IsNothing(selected_items) Then
                    selected_items = r("item_master_id")
                Else
                    selected_items = selected_items & "," & r("item_master_id")
                End If
            Next
            txt_items.Text = selected_items
        End If
        pop.Dispose()
    End Sub

    ''' <summary>
    ''' Maps the radio choice to the status code matched against purchase_header.status. When
    ''' rd_open is not checked, the code is "p".
    ''' </summary>
    Function get_status() As String
        If rd_open.Checked Then
            Return "o"
        Else
            Return "p"
        End If
    End Function
    Public Sub clear_array(ByVal txt As String)


    End Sub


    Private Sub btn_preview_report_Click(sender As Object, e As EventArgs) Handles btn_preview_report.Click
        Try
            Dim sql_conn As SqlClient.SqlConnection = Get_Connection()
            ' The base query joins each detail line to its header, supplier, branch, company,
            ' units, inventory and employee, and keeps only document type 5. The filters below are
            ' appended to qry after the command is created, so they reach the command only through
            ' the CommandText assignment before Fill.
            Dim qry As String = "SELECT        dbo.purchase_header.doc_id, dbo.purchase_header.doc_ref, dbo.purchase_header.doc_date, dbo.pu_supplier_master.supplier_name_en, dbo.purchase_header.net_buy_price,                           dbo.purchase_header.total_buy_price, dbo.purchase_header.total_line_discount, dbo.purchase_header.total_discount, dbo.purchase_details.tran_id, dbo.purchase_details.qty, dbo.purchase_details.buy_price,                           dbo.purchase_details.net_price, dbo.purchase_details.factor, dbo.inv_item_master.item_master_en_name, dbo.sys_company_master.company_master_en_name,                           dbo.sys_branch_master.branch_master_en_name, dbo.purchase_header.doc_description, dbo.purchase_details.item_master_id, dbo.purchase_details.barcode_master_id, dbo.purchase_details.barcode,                           dbo.purchase_details.unit_master_id, dbo.inv_unit_master.unit_master_en_name, dbo.inventory_master.inventory_master_name, dbo.purchase_header.inventory_master_id, dbo.purchase_header.status,                             inv_unit_master_1.unit_master_en_name AS basic_unit, dbo.hr_employee_master.emp_name, dbo.purchase_header.supp_ref, dbo.purchase_header.supplier_id FROM            dbo.inv_item_master INNER JOIN                         dbo.purchase_details ON dbo.inv_item_master.item_master_id = dbo.purchase_details.item_master_id INNER JOIN                          dbo.purchase_header ON dbo.purchase_details.doc_id = dbo.purchase_header.doc_id AND dbo.purchase_details.doc_ref = dbo.purchase_header.doc_ref INNER JOIN                          dbo.pu_supplier_master ON dbo.purchase_header.supplier_id = dbo.pu_supplier_master.supplier_id INNER JOIN                          dbo.sys_branch_master ON dbo.purchase_header.branch_master_id = dbo.sys_branch_master.branch_master_id INNER JOIN                          dbo.sys_company_master ON dbo.sys_branch_master.company_master_id = dbo.sys_company_master.company_master_id INNER JOIN                          dbo.inv_unit_master ON dbo.purchase_details.unit_master_id = dbo.inv_unit_master.unit_master_id INNER JOIN                          dbo.inventory_master ON dbo.purchase_header.branch_master_id = dbo.inventory_master.branch_master_id AND                           dbo.purchase_header.inventory_master_id = dbo.inventory_master.inventory_master_id INNER JOIN                          dbo.inv_unit_master AS inv_unit_master_1 ON dbo.inv_item_master.unit_master_id = inv_unit_master_1.unit_master_id INNER JOIN                          dbo.hr_employee_master ON dbo.purchase_header.emp_id = dbo.hr_employee_master.emp_id  where (purchase_header.document_type_id = 5 ) "

            Dim Cmd As New SqlClient.SqlCommand(qry, sql_conn)
            Cmd.CommandType = CommandType.Text
            ' get_status always returns a code, so the isnull fallback never applies here and the
            ' status filter is always active.
            qry = qry & " and (purchase_header.status = isnull(@status,purchase_header.status))"
            qry = qry & " and (purchase_header.doc_date between isnull(@fdate, purchase_header.doc_date) and isnull(@tdate, purchase_header.doc_date))"
            If txt_supplier.Text <> "" Then
                Dim supplier_params As New List(Of String)
                ' Each trimmed id gets its own numbered parameter. For example, "3, 7" adds
                ' @supplier_id0 = "3" and @supplier_id1 = "7" and produces "in
                ' (@supplier_id0,@supplier_id1)". No id text is placed in the SQL itself.
                For Each supplier_id As String In txt_supplier.Text.Split(","c)
                    Dim param_name As String = "@supplier_id" & supplier_params.Count
                    supplier_params.Add(param_name)
                    Cmd.Parameters.Add(param_name, Trim(supplier_id))
                Next
                qry = qry & " and (purchase_header.supplier_id in (" & Join(supplier_params.ToArray(), ",") & "))"
            End If
            If txt_items.Text <> "" Then
                Dim item_params As New List(Of String)
                ' Same numbered-parameter scheme as the supplier list, applied to detail-line item
                ' ids.
                For Each item_id As String In txt_items.Text.Split(","c)
                    Dim param_name As String = "@item_master_id" & item_params.Count
                    item_params.Add(param_name)
                    Cmd.Parameters.Add(param_name, Trim(item_id))
                Next
                qry = qry & " and (purchase_details.item_master_id in (" & Join(item_params.ToArray(), ",") & "))"
            End If
            If txt_employee.Text <> "" Then
                ' The employee clause is added only when an id was chosen, but @emp_id is bound
                ' below in every case.
                qry = qry & " and (purchase_header.emp_id = isnull(@emp_id ,purchase_header.emp_id))"
            End If

            Cmd.Parameters.Add("@status", get_status())
            Cmd.Parameters.Add("@emp_id", txt_employee.Text)

            ' Dates are passed as text formatted with date_frmt. The same formatted values also
            ' feed the report's fromdate and todate parameters.
            If IsDate(dt_fromdate.Value) Then
                Cmd.Parameters.Add("@fdate", Format(dt_fromdate.Value, date_frmt))
            Else
                Cmd.Parameters.Add("@fdate", "")
            End If
            If IsDate(dt_todate.Value) Then
                Cmd.Parameters.Add("@tdate", Format(dt_todate.Value, date_frmt))
            Else
                Cmd.Parameters.Add("@tdate", "")
            End If

            ' The layout starts as a plain ReportClass. Each checked radio replaces it, so if
            ' several were checked, the last one tested would win.
            Dim rpt As New ReportClass
            If rd_bydate.Checked Then
                rpt = New rpt_grn_report_by_date
            End If
            If rd_bydocref.Checked Then
                rpt = New rpt_purchase_grn_report
            End If

            If rd_supplier_Date.Checked Then
                rpt = New rpt_grn_report_by_supplier
            End If
            If rd_supplier_date_grn.Checked Then
                rpt = New rpt_grn_report_by_supplier_vs_grn
            End If

            Dim ds As New DataSet
            Dim da As New SqlClient.SqlDataAdapter(Cmd)
            ' This must come before Fill. Without it, the adapter would run only the base query,
            ' and the appended filters and their parameters would be lost.
            Cmd.CommandText = qry
            ' The filled table is named goods_receipt_note_report, and that DataSet is handed
            ' whole to the chosen layout.
            da.Fill(ds, "goods_receipt_note_report")

            ' view
            Dim frm As New frm_rpt_view
            rpt.SetDataSource(ds)
            rpt.SetParameterValue("fromdate", Format(dt_fromdate.Value, date_frmt))
            rpt.SetParameterValue("todate", Format(dt_todate.Value, date_frmt))
            frm.CrystalReportViewer1.ReportSource = rpt
            frm.Show()

        Catch ex As Exception
            ' Any failure while building the query, filling the data or loading the report is
            ' shown in a message box, and no viewer opens.
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try

    End Sub


    ''' <summary>
    ''' Mirrors the item picker but collects supplier_id values into txt_supplier, in the same
    ''' comma-separated form.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim pop As New fnd_multi_supplier_master
        Dim selected_items As String
        If pop.ShowDialog = Windows.Forms.DialogResult.OK Then
            For Each r As DataRow In pop.selected_item_dataset.Tables(0).Rows
                If IsNothing(selected_items) Then
                    selected_items = r("supplier_id")
                Else
                    selected_items = selected_items & "," & r("supplier_id")
                End If
            Next
            txt_supplier.Text = selected_items
        End If
        pop.Dispose()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim pop As New pop_find
        ' Opens a lookup over hr_employee_master showing employee name and id. Only one row's
        ' emp_id is kept, so the employee filter matches a single employee.
        pop.Find("select emp_id,emp_name ", "hr_employee_master", "", "", 0, {"emp_name:Employee Name", "emp_id:Employee ID"})

        If pop.ShowDialog = Windows.Forms.DialogResult.OK Then
            txt_employee.Text = pop.DataGridRow.Cells("emp_id").Value

        End If
    End Sub
End Class
