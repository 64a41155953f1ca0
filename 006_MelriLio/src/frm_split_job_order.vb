''' <summary>
''' Splits one job order across several bills, each shown as a usr_bill control on its own tab page.
''' Load prepares the first bill. Button2 adds empty bills that copy its order and booking header.
''' The send-to button opens a picker whose buttons move the selected transaction row from the
''' current bill into another tab's bill. Selected_User_Bill is the source of every transfer and
''' follows the selected tab, and submit saves each bill that holds transaction rows in split mode,
''' printing it when the branch parameter asks for that.
''' </summary>
Public Class frm_split_job_order
    Inherits myform
    Private _open_drawer_master_id As Integer
    Public Property open_drawer_master_id As Integer
        Get
            Return _open_drawer_master_id
        End Get
        Set(value As Integer)
            _open_drawer_master_id = value
        End Set
    End Property
    Public Enum ReturnType
        Paid
        Not_Paid
    End Enum
    Dim rtn_type As ReturnType
    ''' <summary>
    ''' Setting Not_Paid shows the submit button at once, while Paid only takes effect in Load,
    ''' which hides the button, so the value must be set before the form loads.
    ''' </summary>
    Public Property Return_type As ReturnType
        Get
            Return rtn_type
        End Get
        Set(value As ReturnType)
            rtn_type = value
            Select Case value
                Case ReturnType.Paid
                Case ReturnType.Not_Paid
                    btn_submite.Visible = True
            End Select
        End Set
    End Property
    ''' <summary>
    ''' Source bill for transfers; set in Load to the first bill and replaced whenever the selected
    ''' tab changes.
    ''' </summary>
    Dim Selected_User_Bill As usr_bill
    Private Sub frm_split_job_order_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Not Me.DesignMode Then
            Select Case Return_type
                Case ReturnType.Paid

                    btn_submite.Visible = False

                Case ReturnType.Not_Paid
            End Select

            Usr_bill2.dg_bill.DataSource = Usr_bill2.dst_bill
            Usr_bill2.dg_bill.DataMember = "tran"
            ' The service charge falls back to 0 when the order table has no rows or its charge
            ' column is null.
            If Usr_bill2.dst_bill.Tables("order").Rows.Count > 0 Then
                Usr_bill2.btn_service_charge.Text = IsNull(Usr_bill2.dst_bill.Tables("order").Rows(0)("job_order_service_charge"), 0)

            Else
                Usr_bill2.btn_service_charge.Text = 0
            End If
            ' Each existing transaction is marked new and the changes are then accepted, so the
            ' rows carry status new while the DataSet reports no pending changes.
            For Each r As DataRow In Usr_bill2.dst_bill.Tables("tran").Rows
                r("status") = "new"
            Next
            Usr_bill2.dst_bill.AcceptChanges()
            Usr_bill2.dst_bill.AcceptChanges()
            ' The first bill's alias starts as its tab caption, and alias changes later flow back
            ' to the caption through Usr_bill1_ALias_Changed.
            Usr_bill2.txt_alias.Text = TabPage1.Text
            Selected_User_Bill = Usr_bill2
            TabControl1.SelectedIndex = 0
            Usr_bill2.update_job_total()

        End If
    End Sub


    ''' <summary>
    ''' Click handler for the picker buttons built in btn_return_Click; it moves one row from
    ''' Selected_User_Bill into the bill stored in the button's Tag.
    ''' </summary>
    Sub Transfere_to(sender As Object, e As EventArgs)

        If Not IsNothing(Selected_User_Bill) Then
            Dim usr As usr_bill = sender.tag
            ' A target bill without a dataset gets a fresh one before it can receive rows.
            If IsNothing(usr.dst_bill) Then
                usr.load_new(Nothing, branch_master_id)
            End If
            If Selected_User_Bill.dg_bill.SelectedRows.Count > 0 Then
                If Not IsNothing(Selected_User_Bill.dg_bill.SelectedRows(0)) Then
                    ' Only a row whose qty is numeric and above zero is moved; otherwise the
                    ' method exits without closing the picker.
                    If IsNumeric(Selected_User_Bill.dg_bill.SelectedRows(0).Cells("qty").Value) AndAlso Selected_User_Bill.dg_bill.SelectedRows(0).Cells("qty").Value > 0 AndAlso Selected_User_Bill.dg_bill.SelectedRows(0).Cells("qty").Value > 0 Then
                        transfere_transactions(Selected_User_Bill.dg_bill.SelectedRows(0).Cells("job_order_tran_id").Value, Selected_User_Bill.dst_bill, usr.dst_bill)
                        usr.dst_bill.AcceptChanges()
                        ' The target reloads from a copy of its own updated dataset, and both
                        ' bills then recalculate their totals.
                        usr.load_new(usr.dst_bill.Copy, branch_master_id)
                        Selected_User_Bill.update_job_total()
                        usr.update_job_total()
                    Else
                        Exit Sub
                    End If



                End If
            End If
            ' The button sits in the picker's FlowLayoutPanel, so parent.parent is the picker
            ' form, and closing it ends the ShowDialog call in btn_return_Click.
            If TypeOf sender.parent.parent Is Form Then
                sender.parent.parent.close()
            End If

        End If


    End Sub
    ''' <summary>
    ''' One picker instance is reused for every send, which is why its buttons are cleared before
    ''' each use.
    ''' </summary>
    Dim frm_selectsplitorder As New frm_select_split_order
    Private Sub btn_return_Click(sender As Object, e As EventArgs) Handles btn_send_to.Click
        frm_selectsplitorder.FlowLayoutPanel1.Controls.Clear()
        For Each tab As TabPage In TabControl1.TabPages
            ' The selected tab is left out so a row cannot be sent to the bill it came from.
            If TabControl1.SelectedTab IsNot tab Then
                Dim btn As New Button
                btn.Text = tab.Text
                btn.Size = New Size(295, 50)
                btn.Font = New Font("Arial", 15)
                ' Each tab's first control is taken as that tab's usr_bill.
                btn.Tag = tab.Controls(0)
                AddHandler btn.Click, AddressOf Transfere_to
                frm_selectsplitorder.FlowLayoutPanel1.Controls.Add(btn)
            End If
        Next
        frm_selectsplitorder.StartPosition = FormStartPosition.CenterScreen
        frm_selectsplitorder.ShowDialog()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs)


    End Sub

    Private Sub btn_reverse_Click(sender As Object, e As EventArgs)


    End Sub

    Private Sub btn_submite_Click(sender As Object, e As EventArgs) Handles btn_submite.Click
        Dim flag As Boolean = False
        ' Receipts print only when the stored value is a Boolean True; a null value becomes the
        ' integer 0 and fails the TypeOf check below.
        Dim Print_receipt As Object = IsNull(get_parameter(BranchParameters.Print_Receipt_After_Split_Order, False)(0)("value"), 0)

        For Each tab As TabPage In TabControl1.TabPages
            Dim usr As usr_bill = tab.Controls(0)
            ' Tabs with no dataset, no tables or no transaction rows are skipped, so a new bill
            ' that received nothing is not submitted.
            If Not IsNothing(usr.dst_bill) Then
                If usr.dst_bill.Tables.Count > 0 Then
                    If usr.dst_bill.Tables("tran").Rows.Count > 0 Then
                        ' Header fields are refreshed from the bill control so the submitted order
                        ' carries its current alias, guest count and totals.
                        usr.dst_bill.Tables("order").Rows(0).Item("job_order_alias") = usr.txt_alias.Text
                        usr.dst_bill.Tables("booking").Rows(0)("guest_count") = usr.Count_Of_Guest
                        usr.dst_bill.Tables("order").Rows(0)("job_order_tran_amt") = usr.TotalBill
                        usr.dst_bill.Tables("order").Rows(0)("job_order_amt") = usr.NetAmount
                        usr.dst_bill.Tables("order").Rows(0)("job_order_discount") = usr.Discount
                        usr.dst_bill.Tables("order").Rows(0)("job_order_service_charge") = usr.ServiceCharge
                        usr.dst_bill.AcceptChanges()
                        Dim ds As DataSet = submit_job_order(Connect, usr.dst_bill, Decimal.Zero, Decimal.Zero, pos_job_order_type_id.Sales_order, open_drawer_master_id, False, Nothing, True, SubmitMode.Split).dst
                        ' Transactions in the dataset returned by the submit are flagged as
                        ' printed.
                        For Each r As DataRow In ds.Tables("tran").Rows()
                            r("printed") = "True"
                        Next

                        flag = True
                        If TypeOf Print_receipt Is Boolean Then
                            If Print_receipt = True Then
                                PrintBill(Print_Mode.Split_Process, ds.Copy, "Split Bill")
                            End If
                        End If
                    End If
                End If
            End If
        Next
        ' If no tab had transaction rows, the form stays open and no message is shown.
        If flag = True Then
            MsgBox("Split Process Successfully", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Me.Close()
        End If

    End Sub

    Private Sub Button1_Click_1(sender As Object, e As EventArgs)
        Me.Dispose()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' The name counts the existing tabs, so with two tabs open the new one is Bill2, used as
        ' both its key and caption.
        Dim tab_name As String = "Bill" & TabControl1.TabPages.Count
        TabControl1.TabPages.Add(tab_name, tab_name)
        Dim usr As New usr_bill
        AddHandler usr.ALias_Changed, AddressOf Usr_bill1_ALias_Changed
        AddHandler usr.Guest_Changed, AddressOf Usr_bill2_Guest_Changed
        ' TabIndexChanged on the bill is routed to the tab selection handler, which re-reads the
        ' selected bill and refreshes its totals.
        AddHandler usr.TabIndexChanged, AddressOf TabControl1_SelectedIndexChanged
        usr.load_new(Nothing, branch_master_id)
        usr.Dock = DockStyle.Fill
        usr.txt_alias.Text = tab_name
        ' The dataset loaded just above is replaced by a copy of the first bill's, so the new bill
        ' keeps the same order and booking header.
        usr.dst_bill = Usr_bill2.dst_bill.Copy
        usr.dst_bill.Tables("order").Rows(0)("job_order_id") = 0
        usr.dst_bill.Tables("order").Rows(0)("job_order_ref") = ""
        usr.dst_bill.Tables("order").Rows(0)("status") = "new"
        usr.dst_bill.Tables("order").Rows(0)("job_order_ref") = ""
        usr.dst_bill.AcceptChanges()
        ' Identifiers are zeroed in every table that has them, so submitting this bill creates new
        ' records instead of reusing the original ones.
        For i = 0 To usr.dst_bill.Tables.Count - 1
            Dim dt As DataTable = usr.dst_bill.Tables(i)
            For Each r As DataRow In dt.Rows
                If dt.Columns.Contains("status") Then
                    dt.Rows(0)("status") = "new"
                End If
                If dt.Columns.Contains("job_order_id") Then
                    r("job_order_id") = 0
                End If
                If dt.Columns.Contains("book_master_id") Then
                    r("book_master_id") = 0
                End If
                If dt.Columns.Contains("tran_id") Then
                    r("tran_id") = 0
                End If
            Next
        Next
        ' Transaction rows copied from the first bill are removed, leaving the new bill empty
        ' until rows are sent to it.
        usr.dst_bill.Tables("tran").Clear()
        usr.dst_bill.AcceptChanges()
        usr.load_order_mode_list()
        TabControl1.TabPages(tab_name).Controls.Add(usr)
    End Sub

    Private Sub Usr_bill1_ALias_Changed(e As usr_bill) Handles Usr_bill2.ALias_Changed
        ' Only a bill hosted directly on a tab page renames that tab.
        If TypeOf e.Parent Is TabPage Then
            e.Parent.Text = e.txt_alias.Text

        End If
    End Sub

    Private Sub Usr_bill1_Load(sender As Object, e As EventArgs)

    End Sub

    Private Sub btn_return_MouseDown(sender As Object, e As MouseEventArgs) Handles btn_send_to.MouseDown

    End Sub

    ''' <summary>
    ''' Picks the first usr_bill on the newly selected tab as the transfer source and returns as
    ''' soon as one is found.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        For Each c As Control In TabControl1.SelectedTab.Controls

            If TypeOf c Is usr_bill Then
                Selected_User_Bill = c
                Selected_User_Bill.update_job_total()
                Return
            End If
        Next
    End Sub

    Private Sub TabControl1_TabIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.TabIndexChanged

    End Sub

    Private Sub btn_exit_Click(sender As Object, e As EventArgs) Handles btn_exit.Click
        Me.Close()
    End Sub

    Private Sub btn_desktop_Click(sender As Object, e As EventArgs) Handles btn_desktop.Click
        Display_Desktop()
    End Sub

    Private Sub btn_keyboard_Click(sender As Object, e As EventArgs) Handles btn_keyboard.Click
        code.Keyboard_Show()
    End Sub
    Private Sub Usr_bill2_Load(sender As Object, e As EventArgs) Handles Usr_bill2.Load

    End Sub
    ''' <summary>
    ''' Writes the guest count straight to pos_book_master for one booking and section; any failure
    ''' is shown in a message box and not rethrown.
    ''' </summary>
    Sub update_quest_no(section_component_id As Integer, book_master_id As String, Guest_No As Integer)
        Try
            Dim sql As String
            sql = "update pos_book_master set guest_count=@guest_count where book_master_id=@book_master_id and section_component_id=@section_component_id;"
            Dim command As SqlClient.SqlCommand = New SqlClient.SqlCommand(sql, Connect) With {
                .CommandType = CommandType.Text
            }
            command.Parameters.AddWithValue("@section_component_id", section_component_id)
            command.Parameters.AddWithValue("@book_master_id", book_master_id)
            command.Parameters.AddWithValue("@guest_count", Guest_No)
            command.ExecuteNonQuery()
            command.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub
    Private Sub Usr_bill2_Guest_Changed(e As usr_bill) Handles Usr_bill2.Guest_Changed
        ' A guest count change is saved at once, not at submit, and only when the bill has a
        ' booking row.
        If e.dst_bill.Tables("booking").Rows.Count > 0 Then
            Dim dr = e.dst_bill.Tables("booking").Rows(0)
            update_quest_no(dr("section_component_id"), dr("book_master_id"), e.Count_Of_Guest)
        End If
    End Sub

End Class
