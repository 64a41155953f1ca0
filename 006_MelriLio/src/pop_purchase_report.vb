''' <summary>
''' Shows a purchase report filtered by company branch, date range and a status code. On load, the
''' company combo is filled from a stored procedure, and selecting a company fills the branch combo.
''' The preview button then runs a parameterized SQL query and binds the result to a Crystal report
''' shown in a separate viewer form. Every database call uses the shared Connect connection, and
''' Selected_Language picks which name column the combos show. The preview depends on the branch
''' combo already holding a value, so the company-then-branch loading must run first.
''' </summary>
Public Class pop_purchase_report
    Public Function get_status() As String
        Dim status As String
        If rd_open.Checked Then
            status = "o"
        Else
            status = "p"
        End If
        Return status
    End Function
    Private Sub btn_preview_report_Click(sender As Object, e As EventArgs) Handles btn_preview_report.Click
        Try
            Dim str As String

            ' Empty date strings become null, so the isnull calls below fall back to the row's own
            ' doc_date. That makes the missing bound always true, e.g. a null @fdate gives
            ' "doc_date between doc_date and @tdate".
            str = "if @fdate = '' set @fdate = null;" &
                "if @tdate = '' set @tdate = null;"

            ' Header, detail and supplier rows are inner joined, then right outer joined to the
            ' price list and item master. Detail lines with no matching
            ' item_master_id/barcode_master_id pair still appear, with null item name and barcode.
            str &= " SELECT        pu_supplier_master.supplier_name_en, purchase_header.doc_ref, purchase_header.supp_ref, purchase_header.doc_date, purchase_header.document_type_id, " & vbCrLf &
                "                         purchase_header.branch_master_id, purchase_header.from_doc_ref, purchase_header.doc_description, purchase_header.supplier_id, purchase_header.net_buy_price, " & vbCrLf &
                "                         purchase_header.total_buy_price, purchase_header.total_discount, purchase_header.total_line_discount, purchase_header.post_date, purchase_header.paid_state,                           purchase_header.inventory_master_id, inv_item_master.item_master_en_name, inv_item_price_list.barcode, purchase_details.qty AS item_qty,                           purchase_details.buy_price AS item_buy_price, purchase_details.net_price AS item_net_price, purchase_details.factor AS item_factor FROM            inv_item_price_list INNER JOIN                          inv_item_master ON inv_item_price_list.item_master_id = inv_item_master.item_master_id RIGHT OUTER JOIN                          purchase_header INNER JOIN" & vbCrLf &
                "                         purchase_details ON purchase_header.doc_ref = purchase_details.doc_ref INNER JOIN" & vbCrLf &
                "                         pu_supplier_master ON purchase_header.supplier_id = pu_supplier_master.supplier_id ON inv_item_price_list.item_master_id = purchase_details.item_master_id AND " & vbCrLf &
                "                         inv_item_price_list.barcode_master_id = purchase_details.barcode_master_id "

            ' Both ends of between are inclusive, and the string parameters are converted to
            ' datetime by the server.
            str &= " where purchase_header.doc_date between  convert(datetime,isnull(@fdate,purchase_header.doc_date)) and  convert(datetime,isnull(@tdate,purchase_header.doc_date))"


            str &= " and purchase_header.branch_master_id=@branch_master_id "

            ' The single @status value is matched as a one-item list.
            str &= " and purchase_header.status in (@status) "


            Dim cmd As New SqlClient.SqlCommand
            With cmd
                .Connection = Connect
                .CommandText = str
                .CommandType = CommandType.Text
                .Parameters.Add("@branch_master_id", cmb_branch_master.SelectedValue)
                .Parameters.Add("@fdate", Format(dt_from.Value, date_frmt))
                .Parameters.Add("@tdate", Format(dt_to.Value, date_frmt))
                .Parameters.Add("@status", get_status())
            End With


            ' The whole DataSet, holding one table named load_inv_pr_report, becomes the report's
            ' data source.
            Dim cry_rpt As rpt_purchase_request_by_doc_ref_report = New rpt_purchase_request_by_doc_ref_report
            Dim ds As DataSet = New DataSet
            Dim da As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cmd)
            da.Fill(ds, "load_inv_pr_report")
            Dim frm As frm_rpt_view = New frm_rpt_view
            cry_rpt.SetDataSource(ds)

            frm.CrystalReportViewer1.ReportSource = cry_rpt
            ' The report's date parameters receive the picker values as plain strings, and seecost
            ' is fixed at 0.
            cry_rpt.SetParameterValue("fromdate", dt_from.Value.ToString())
            cry_rpt.SetParameterValue("todate", dt_to.Value.ToString())

            cry_rpt.SetParameterValue("seecost", 0)

            frm.Show()
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub

    Function load_sys_company_master()
        Try
            Dim sql As String
            ' Companies come from a stored procedure with no parameters, and the display column
            ' follows Selected_Language.
            sql = "load_sys_company_master"
            Dim cmd_company_master As SqlClient.SqlCommand = New SqlClient.SqlCommand(sql, Connect)
            cmd_company_master.CommandType = CommandType.StoredProcedure
            Dim da_company_master As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cmd_company_master)
            Dim ds_company_master As DataSet = New DataSet
            da_company_master.Fill(ds_company_master, "load_sys_company_master")
            cmb_company_master.DataSource = ds_company_master.Tables("load_sys_company_master")

            If Selected_Language = "arabic" Then
                cmb_company_master.DisplayMember = "company_master_ar_name"
            Else
                cmb_company_master.DisplayMember = "company_master_en_name"
            End If
            cmb_company_master.ValueMember = "company_master_id"
            ' Selecting the first company raises SelectedValueChanged, which in turn loads that
            ' company's branches.
            If ds_company_master.Tables.Count > 0 AndAlso ds_company_master.Tables(0).Rows.Count > 0 Then
                cmb_company_master.SelectedIndex = 0
            End If
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Function
    ''' <summary>
    ''' Also fires on ValueMemberChanged. The IsNumeric guard skips calls where SelectedValue is not
    ''' a number, as can happen while the combo is still being bound before ValueMember is set.
    ''' </summary>
    Private Sub cmb_company_master_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_company_master.SelectedValueChanged, cmb_company_master.ValueMemberChanged
        If IsNumeric(cmb_company_master.SelectedValue) Then
            load_sys_company_branches_list(cmb_company_master.SelectedValue)
        End If
    End Sub
    Sub load_sys_company_branches_list(ByVal company_master_id As Integer)
        Try
            Dim ds_branches As DataSet = New DataSet
            Dim sqlstr As String
            sqlstr = "load_sys_branch_master"
            Dim cmd_branches As SqlClient.SqlCommand = New SqlClient.SqlCommand(sqlstr, Connect)
            cmd_branches.CommandType = CommandType.StoredProcedure
            ' The branch list is limited to the company id passed in.
            cmd_branches.Parameters.Add("@company_master_id", company_master_id)
            Dim da_branches As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cmd_branches)

            da_branches.Fill(ds_branches, "load_sys_branch_master")
            If ds_branches.Tables.Count > 0 Then
                ' Appends a synthetic branch with id 0 labelled "All Branches" in both language
                ' columns. AcceptChanges then marks the table unchanged, including this row.
                Dim dr As DataRow = ds_branches.Tables("load_sys_branch_master").Rows.Add()
                dr("branch_master_id") = 0
                dr("company_master_id") = company_master_id
                dr("branch_master_en_name") = "All Branches"
                dr("branch_master_ar_name") = "All Branches"

                ds_branches.AcceptChanges()
            End If

            cmb_branch_master.DataSource = ds_branches.Tables("load_sys_branch_master")
            If Selected_Language = "arabic" Then
                cmb_branch_master.DisplayMember = "branch_master_ar_name"
            Else
                cmb_branch_master.DisplayMember = "branch_master_en_name"
            End If
            cmb_branch_master.ValueMember = "branch_master_id"
            If ds_branches.Tables.Count > 0 AndAlso ds_branches.Tables(0).Rows.Count > 0 Then
                ' Preselects the synthetic id 0 row whenever the table holds any row.
                cmb_branch_master.SelectedValue = 0
            End If
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub pop_purchase_report_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Skips database access when the form is opened in the designer.
        If Not Me.DesignMode Then
            load_sys_company_master()
        End If
    End Sub
End Class
