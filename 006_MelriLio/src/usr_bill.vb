' A WinForms user control that lists a job order's lines in a grid and shows its bill figures:
' total, discount, service charge and net amount. load_new either fetches the order through
' load_pos_job_order or binds a supplied DataSet's "tran" table with language-dependent columns.
' Both paths end in update_job_total, which recomputes the figures from the "order" and "tran"
' tables held in dst_bill. The figures live only as formatted text in the controls, so each
' property's getter parses back what its setter wrote. Editing the alias text raises
' ALias_Changed.
Imports System.ComponentModel
Imports Microsoft.VisualBasic.Logging
Imports System.Data.SqlClient
Public Class usr_bill

    ''' <summary>
    ''' Holds the "order" and "tran" tables; it is replaced whole by Clear_New and load_new and is
    ''' read by update_job_total.
    ''' </summary>
    Public dst_bill As DataSet = New DataSet()
    ''' <summary>
    ''' Becomes False in the Load handler, but only when the control runs outside the designer.
    ''' </summary>
    Dim is_load As Boolean = True
    Public job_order_id As Integer
    ''' <summary>
    ''' Passed to load_pos_job_order when load_new fetches the order itself.
    ''' </summary>
    Public Display_Time As Boolean = False


    ''' <summary>
    ''' The designer treats False as the default; the value is kept in txt_alias.Visible, not in a
    ''' field.
    ''' </summary>
    <DefaultValue(False)>
    Public Property Show_Alias As Boolean
        Get
            Return txt_alias.Visible
        End Get
        Set(value As Boolean)

            ' The alias box and its label are always shown or hidden together.
            txt_alias.Visible = value
            lbl_alias.Visible = value
        End Set
    End Property
    Public Sub Clear_New()
        dst_bill = New DataSet()
        dg_bill.DataSource = Nothing
        ' These write a plain 0 straight to the text, bypassing the properties, so currency_format
        ' is not applied here as it is in ClearValues.
        txt_total_bill.Text = 0
        btn_discount.Text = 0
        btn_service_charge.Text = 0
        lbl_net.Text = 0
    End Sub

    Private _Count_Of_Guest As Integer
    ''' <summary>
    ''' Only stores the value; the setter raises no event.
    ''' </summary>
    Property Count_Of_Guest As Integer
        Get
            Return _Count_Of_Guest
        End Get
        Set(value As Integer)
            _Count_Of_Guest = value
        End Set
    End Property
    Public Event Guest_Changed(e As usr_bill)

    Public Sub load_new(Optional ByVal dst As DataSet = Nothing, Optional ByVal branch_master_id As Integer = 0)

        Try
            ' Zeroing first means a failure in either path leaves zeros on screen.
            ClearValues()
            If IsNothing(dst) Then
                dst_bill = New DataSet()
                ' Builds a fresh DataSet and passes dg_bill, so the grid is bound by the helper,
                ' not by this method.
                dst_bill = load_pos_job_order(job_order_id, dg_bill, New DataSet(), branch_master_id, Nothing, Display_Time)
                ' Marks the loaded rows as unchanged, so the return-line negation in
                ' update_job_total shows up as a modification.
                dst_bill.AcceptChanges()
                update_job_total()

                With dg_bill
                    .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
                    .CellBorderStyle = DataGridViewCellBorderStyle.Single
                    .GridColor = Color.Gray
                    .AlternatingRowsDefaultCellStyle.BackColor = Color.LightGray
                    ' Requires an "emp_name" column; if it is absent, Columns returns Nothing and
                    ' the Catch block reports the error.
                    With dg_bill.Columns("emp_name").DefaultCellStyle
                        .WrapMode = DataGridViewTriState.True
                        .Padding = New Padding(5, 5, 5, 5)
                        .Alignment = DataGridViewContentAlignment.MiddleLeft
                        .BackColor = Color.WhiteSmoke
                        .Font = New Font("Arial", 10, FontStyle.Regular)
                    End With

                End With

            Else
                ' The supplied DataSet must contain a "tran" table, since the grid binds to it by
                ' name.
                dst_bill = dst
                dg_bill.DataSource = dst_bill
                dg_bill.DataMember = "tran"
                ' Every column is hidden first, so only those re-enabled below are shown.
                For Each c As DataGridViewColumn In dg_bill.Columns
                    c.Visible = False
                Next
                If dg_bill.Columns.Count > 0 Then
                    ' Language 2 gets English headers and left-to-right layout; any other value
                    ' shows the Arabic item name right-to-left.
                    Select Case default_language_master_id
                        Case 2
                            dg_bill.Columns("item_master_en_name").Visible = True

                            dg_bill.Columns("item_master_en_name").HeaderText = "Name"
                            dg_bill.Columns("qty").HeaderText = "Qty"
                            dg_bill.Columns("net_price").HeaderText = "Price"
                            dg_bill.RightToLeft = RightToLeft.No
                        Case Else
                            dg_bill.Columns("item_master_ar_name").Visible = True
                            dg_bill.Columns("item_master_ar_name").HeaderText = "الصــــنف"

                            dg_bill.Columns("qty").HeaderText = "الكمية"
                            dg_bill.Columns("net_price").HeaderText = "السعر"
                            dg_bill.RightToLeft = RightToLeft.Yes
                    End Select


                    dg_bill.Columns("qty").Visible = True
                    dg_bill.Columns("qty").Width = 80


                    dg_bill.Columns("net_price").Visible = True
                    dg_bill.Columns("net_price").Width = 100
                    dg_bill.Columns("net_price").DefaultCellStyle.Format = "0.000"

                    dg_bill.Columns("line_discount").Visible = True
                    dg_bill.Columns("line_discount").HeaderText = "Discount"
                    dg_bill.Columns("line_discount").DefaultCellStyle.Format = "0.000"
                    ' Index is the column's position in the collection, not its display position.
                    ' If net_price has Index 5, the discount column is displayed at position 4.
                    dg_bill.Columns("line_discount").DisplayIndex = dg_bill.Columns("net_price").Index - 1
                    ' On a bound grid each Sort replaces the previous one, so the rows end up
                    ' ordered by job_order_tran_id alone.
                    dg_bill.Sort(dg_bill.Columns("job_order_modifier_id"), ComponentModel.ListSortDirection.Ascending)
                    dg_bill.Sort(dg_bill.Columns("job_order_tran_id"), ComponentModel.ListSortDirection.Ascending)
                End If
                update_job_total()
            End If
        Catch ex As Exception
            ' Reports any failure from either path; the figures stay as ClearValues left them.
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the emp_name cell as the employee name and the createdaetime value on separate lines.
    ''' </summary>
    Private Sub dg_bill_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles dg_bill.CellFormatting
        ' Check if the row index and column index are valid
        Try
            If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
                ' Assumes the grid is bound to a DataTable or DataView, so that each row's bound
                ' item is a DataRowView.
                Dim dataRow = CType(dg_bill.Rows(e.RowIndex).DataBoundItem, DataRowView).Row
                If dg_bill.Columns(e.ColumnIndex).Name = "emp_name" Then
                    ' Check if the "emp_name" column exists
                    If dataRow.Table.Columns.Contains("emp_name") Then

                        Dim empName = dataRow("emp_name").ToString()
                        Dim createdTime = dataRow("createdaetime").ToString()

                        ' For a name N and time T the cell shows "N", a line break, "T" and a
                        ' trailing line break.
                        e.Value = String.Format("{0}{1}", empName, ControlChars.NewLine) +
                          String.Format("{0}{1}", createdTime, ControlChars.NewLine) ' Concatenate with a new line
                        ' Tells the grid the value is final, so it does not apply its own
                        ' formatting.
                        e.FormattingApplied = True

                        ' Set column to wrap text
                        With dg_bill.Columns(e.ColumnIndex).DefaultCellStyle
                            .WrapMode = DataGridViewTriState.True
                            .Padding = New Padding(5, 5, 5, 5)
                            .Font = New Font("Arial", 10, FontStyle.Regular)
                            .BackColor = Color.White
                        End With
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox($"Error formatting cell: {ex.Message}", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub

    ''' <summary>
    ''' Goes through the setters, so each control shows zero in currency_format.
    ''' </summary>
    Public Sub ClearValues()
        TotalBill = 0
        Discount = 0
        ServiceCharge = 0
        NetAmount = 0
    End Sub
    Public Property TotalBill As Double
        Get
            ' The value round-trips through formatted text, so it carries only the precision that
            ' currency_format keeps.
            Return IsNull(txt_total_bill.Text, 0)
        End Get
        Set(value As Double)
            txt_total_bill.Text = Format(value, currency_format)
        End Set
    End Property

    Public Property Discount As Double
        Get
            Return IsNull(btn_discount.Text, 0)
        End Get
        Set(value As Double)
            btn_discount.Text = Format(value, currency_format)
        End Set
    End Property

    Public Property ServiceCharge As Double
        Get
            Return IsNull(btn_service_charge.Text, 0)
        End Get
        Set(value As Double)
            btn_service_charge.Text = Format(value, currency_format)
        End Set
    End Property

    Public Property NetAmount As Double
        Get
            Return IsNull(lbl_net.Text, 0)
        End Get
        Set(value As Double)
            lbl_net.Text = Format(value, currency_format)
        End Set
    End Property

    ''' <summary>
    ''' Rebuilds every figure from dst_bill; both load paths call it last, and callers can rerun it
    ''' after editing the tables.
    ''' </summary>
    Public Sub update_job_total()
        Try
            ' Clearing first means each early exit leaves zeros rather than stale figures.
            ClearValues()
            If IsNothing(dst_bill) Then
                Exit Sub
            End If
            If dst_bill.Tables.Count > 0 Then
                ' Both tables are looked up by name; if either is missing, the exception is caught
                ' below.
                If dst_bill.Tables("order").Rows.Count > 0 AndAlso dst_bill.Tables("tran").Rows.Count > 0 Then
                    If dst_bill.Tables.Count > 0 Then

                        ' Make the price of return lines negative
                        For Each tranRow As DataRow In dst_bill.Tables("tran").Rows
                            ' A type-1 line with qty at or below zero and a positive price counts
                            ' as a return. A qty of -2 with price 5.000 becomes -5.000. The price
                            ' > 0 test stops a second call from flipping it back.
                            If mymodule.IsNull(tranRow("job_order_tran_type_id"), 0) = 1 AndAlso mymodule.IsNull(tranRow("qty"), "") <= 0 AndAlso mymodule.IsNull(tranRow("net_price"), 0) > 0 AndAlso IsNumeric(tranRow("net_price")) Then
                                tranRow("net_price") = tranRow("net_price") * -1
                            End If
                        Next

                        ' Sums the signed prices of all tran rows; an empty sum comes back as
                        ' DBNull and becomes 0.
                        TotalBill = mymodule.IsNull(dst_bill.Tables("tran").Compute("sum(net_price)", ""), 0)


                    End If
                        ' Only the first order row supplies the discount and service charge.
                        Discount = mymodule.IsNull(dst_bill.Tables("order").Rows(0)("job_order_discount"), 0)
                        ServiceCharge = mymodule.IsNull(dst_bill.Tables("order").Rows(0)("job_order_service_charge"), 0)
                        ' Total 20, service charge 2 and discount 3 give a net of 19.
                        NetAmount = TotalBill + ServiceCharge - Discount
                Else
                    ' With no tran lines, the order's amounts are zeroed as formatted strings and
                    ' committed, so they are not left as pending changes.
                    If dst_bill.Tables("order").Rows.Count > 0 Then
                        dst_bill.Tables("order").Rows(0)("job_order_tran_amt") = Format(0, currency_format)
                        dst_bill.Tables("order").Rows(0)("job_order_service_charge") = Format(0, currency_format)
                        dst_bill.Tables("order").Rows(0)("job_order_discount") = Format(0, currency_format)
                        dst_bill.Tables("order").Rows(0)("job_order_amt") = Format(0, currency_format)
                        dst_bill.AcceptChanges()
                    End If

                End If
            End If


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try

    End Sub

    Dim job_order_mode_list As DataSet
    Public Sub load_order_mode_list()
        ' Works on a copy, so later changes to the shared list do not reach this control's copy.
        job_order_mode_list = dst_job_order_mode_list.Copy
    End Sub

    Private Sub dg_returns_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dg_bill.RowsAdded
    End Sub

    Private Sub dg_returns_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles dg_bill.RowsRemoved
    End Sub


    Private Sub usr_bill_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Skipped at design time, so the designer does not run the order-mode loading.
        If Not Me.DesignMode Then
            load_order_mode_list()
            is_load = False
        End If
    End Sub
    Public Event ALias_Changed(e As usr_bill)
    Private Sub txt_alias_TextChanged(sender As Object, e As EventArgs) Handles txt_alias.TextChanged
        ' Raised on every text change, passing the control itself so handlers can read its state.
        RaiseEvent ALias_Changed(Me)
    End Sub
End Class
