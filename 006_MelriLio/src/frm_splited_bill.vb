' Shows each row of Bills as its own tab holding a usr_bill control, and reloads that tab's job
' order from the database whenever the tab becomes selected. The caller must set Bills before the
' form is shown, and tab index i stands for Bills(i) in every handler, so tab order must match the
' array. Print reprints the selected bill as a "Bill Copy" behind a wait form. Select copies the
' selected row's job order and branch ids into the public properties and returns OK, while Exit
' returns Cancel.
Imports CrystalDecisions.CrystalReports.Engine
Public Class frm_splited_bill
    Public Property Job_Order_Id As Integer
    Public Property Branch_Master_id As Integer
    Public Property Bills As DataRow()
    Private Sub frm_splited_bill_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        TabControl1.TabPages.Clear()
        Dim i As Integer
        For i = 0 To Bills.Length - 1
            ' The name is taken from the count before the add, so tabs are named Bill0, Bill1 and
            ' so on, and each name stays unique for the Item lookup below.
            Dim tab_name As String = "Bill" & TabControl1.TabPages.Count
            TabControl1.TabPages.Add(tab_name, tab_name)
            Dim temp_bill As New usr_bill
            temp_bill.load_new(Nothing, mymodule.branch_master_id)
            temp_bill.Dock = DockStyle.Fill
            temp_bill.txt_alias.Text = tab_name
            temp_bill.load_order_mode_list()
            TabControl1.TabPages.Item(tab_name).Controls.Add(temp_bill)
            ' Assigning the index that is already selected raises no change event, so the handler
            ' is called directly in that case; either way every new tab gets its job order loaded
            ' as it is added.
            If TabControl1.SelectedIndex = i Then
                TabControl1_SelectedIndexChanged(TabControl1, EventArgs.Empty)
            Else
                TabControl1.SelectedIndex = i
            End If
        Next
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        If Not IsNothing(TabControl1.SelectedTab) Then
            For Each c As Control In TabControl1.SelectedTab.Controls
                If TypeOf c Is usr_bill Then
                    Dim temp_ds As DataSet
                    ' SelectedIndex indexes Bills directly, and the result is expected to have at
                    ' least one row in its first table, since row 0 is read next.
                    temp_ds = load_pos_job_order(Bills(TabControl1.SelectedIndex).Item("job_order_id"), Nothing, Nothing, Bills(TabControl1.SelectedIndex).Item("branch_master_id"), Connect, False)
                    DirectCast(c, usr_bill).load_new(temp_ds, Bills(TabControl1.SelectedIndex).Item("branch_master_id"))
                    DirectCast(c, usr_bill).txt_alias.Text = IsNull(temp_ds.Tables(0).Rows(0).Item("job_order_alias"), "")
                    ' The alias replaces the BillN caption, so once loaded the tab shows the job
                    ' order alias and the earlier name is no longer its text.
                    TabControl1.SelectedTab.Text = IsNull(temp_ds.Tables(0).Rows(0).Item("job_order_alias"), "")
                    Exit For
                End If
            Next
        End If
    End Sub

    Private Sub btn_desktop_Click(sender As Object, e As EventArgs) Handles btn_desktop.Click
        Display_Desktop()
    End Sub

    Private Sub btn_exit_Click(sender As Object, e As EventArgs) Handles btn_exit.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles btn_print.Click

        Dim temp_wait As frm_pleasewait
        temp_wait = New frm_pleasewait
        temp_wait.Label1.Text = "Please wait untill printing ..."
        temp_wait.Show(Me)
        ' The Finally closes the wait form even when loading or printing throws.
        Try
            ' The order is fetched again rather than taken from the usr_bill, so the printed copy
            ' reflects the current database state of the selected bill.
            Dim temp_ds As DataSet = load_pos_job_order(Bills(TabControl1.SelectedIndex).Item("job_order_id"), Nothing, Nothing, Bills(TabControl1.SelectedIndex).Item("branch_master_id"), Connect, False)
            Dim c As Print_ticket
            c = New Print_ticket(temp_ds, "Bill Copy")
            c.print_receipt(1)
            GC.Collect()
        Finally
            temp_wait.Close()
        End Try
    End Sub

    Private Sub btn_select_Click(sender As Object, e As EventArgs) Handles btn_select.Click
        ' Both ids come from the Bills row at the selected tab's index, so the caller can read
        ' them after OK.
        Job_Order_Id = Bills(TabControl1.SelectedIndex).Item("job_order_id")
        Branch_Master_id = Bills(TabControl1.SelectedIndex).Item("branch_master_id")
        DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub
End Class
