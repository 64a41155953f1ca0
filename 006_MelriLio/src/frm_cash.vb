' Records cash transactions for a point-of-sale drawer and saves each one as a row in
' pos_cash_trans. Picking a pay type in ComboBox1 runs Load_Cash_Type, which fills the owner-drawn
' ListBox1 with the matching pos_cash_master rows. Picking a row whose assign_to is nonzero shows
' a panel where a customer can be picked. btn_update_record checks the inputs, inserts the row
' with a new doc_id and shows that number. It then stays disabled until clearall resets the form.
' The shift and drawer ids must be set on the form first, because every insert copies them.
Imports System.Data.SqlClient

Public Class frm_cash
    ''' <summary>
    ''' Pay-type rows for the current ComboBox1 value; ListBox1 is bound to its first table.
    ''' </summary>
    Dim dst_pay_type_master As New DataSet
    ''' <summary>
    ''' One StringFormat reused by every DrawItem call instead of being built for each item.
    ''' </summary>
    Dim frmt As New StringFormat
    Sub Load_Cash_Type(ByVal paytype As String)
        Try
            ' A fresh DataSet on each load keeps Fill from adding this pay type's rows to the rows
            ' from the previous one.
            dst_pay_type_master = New DataSet
            Dim strSQL As String
            strSQL = "select * from pos_cash_master where pay_type=@pay_type"
            Dim READcmd As New SqlCommand(strSQL, Connect)
            READcmd.CommandType = CommandType.Text
            READcmd.Parameters.AddWithValue("@pay_type", paytype)

            Dim DSTREAD As New SqlDataAdapter
            DSTREAD.SelectCommand = READcmd
            DSTREAD.Fill(Me.dst_pay_type_master, "pos_cash_master")
            ' Binding to the DataTable makes each list item a DataRowView, so other handlers can
            ' read columns by name, as in SelectedItem("pay_id").
            Me.ListBox1.DataSource = Me.dst_pay_type_master.Tables(0)
            If default_language_master_id = 0 Then
                Me.ListBox1.DisplayMember = "pay_en_name"
            Else
                Me.ListBox1.DisplayMember = "pay_ar_name"
            End If
            Me.ListBox1.ValueMember = "pay_id"
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub
    Private Sub MyListBox1_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles ListBox1.DrawItem
        If Me.DesignMode Then Return
        ' Index is -1 when there is no real item to paint, so nothing is drawn.
        If e.Index < 0 Then Return
        e.DrawBackground()
        e.DrawFocusRectangle()
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        If Me.ListBox1.Items.Count > 0 Then
            ' The toolstrip_background image fills the whole item rectangle before the centred
            ' pay_en_name text is drawn on top of it.
            e.Graphics.DrawImage(My.Resources.Resources.toolstrip_background, New RectangleF(e.Bounds.Left, e.Bounds.Top, e.Bounds.Width, e.Bounds.Height))
            frmt.LineAlignment = StringAlignment.Center
            frmt.Alignment = StringAlignment.Center
            frmt.FormatFlags = StringFormatFlags.FitBlackBox
            Using textBrush As New SolidBrush(ListBox1.ForeColor)
                e.Graphics.DrawString(ListBox1.Items.Item(e.Index)("pay_en_name"), ListBox1.Font, textBrush, New RectangleF(e.Bounds.Left, e.Bounds.Top, e.Bounds.Width, e.Bounds.Height), frmt)
            End Using
            Select Case e.State
                Case DrawItemState.None, DrawItemState.NoFocusRect
                    e.Graphics.DrawImage(My.Resources.Resources.toolstrip_background, New RectangleF(e.Bounds.Left, e.Bounds.Top, e.Bounds.Width, e.Bounds.Height))
                Case Else
            End Select
        End If
    End Sub

    Private Sub TXTAMT_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_amt.KeyPress

        ' Accepts only character codes 45 to 57, which are '-', '.', '/' and the digits. For
        ' example, 'a' (97) is swallowed and '.' (46) goes through.
        If Asc(e.KeyChar) < 45 Or Asc(e.KeyChar) > 57 Then e.Handled = True
        ' Backspace (8) falls below 45 and would be blocked by the line above, so it is let
        ' through again here.
        If Asc(e.KeyChar) = 8 Then e.Handled = False
    End Sub

    Private Sub TXTAMT_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_amt.Validated
        ' Typed text can still be non-numeric, such as "1-2". In that case the box is reset to a
        ' formatted zero instead of failing in CDbl.
        If Not IsNumeric(Me.txt_amt.Text) Then
            Me.txt_amt.Text = Format(0, currency_format)
            Exit Sub
        End If
        Me.txt_amt.Text = Format(CDbl(Me.txt_amt.Text), currency_format)
    End Sub
    ''' <summary>
    ''' These public fields are not assigned anywhere in this class. Whatever they hold is written
    ''' into each inserted row.
    ''' </summary>
    Public pos_shift_id As Integer
    Public shift_id As String
    Public shift_date As String
    Private _open_drawer_master_id As Integer
    Public Property open_drawer_master_id() As Integer
        Get
            Return _open_drawer_master_id
        End Get
        Set(ByVal value As Integer)
            _open_drawer_master_id = value
        End Set
    End Property
    ''' <summary>
    ''' Resets the form for a new entry. Putting doc_id back to 0 and re-enabling btn_update_record
    ''' is what allows another save.
    ''' </summary>
    Sub clearall()
        Me.txt_doc_id.Text = 0
        Me.txt_amt.Text = "0"
        Me.txt_descr.Text = ""
        Me.txt_assign_to.Text = ""
        Me.txt_assign_to.Tag = 0
        Me.btn_update_record.Enabled = True
        ' If this changes the index, ComboBox1_SelectedIndexChanged fires and reloads ListBox1 for
        ' the first pay type.
        Me.ComboBox1.SelectedIndex = 0
    End Sub
    Sub print_report(ByVal doc_id As Integer)

    End Sub
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        On Error Resume Next
        ' With an empty list, SelectedIndex is -1 and Count - 1 is also -1, so the handler exits
        ' here. Any error raised while moving the selection is ignored because of On Error Resume
        ' Next.
        If Me.ListBox1.SelectedIndex = Me.ListBox1.Items.Count - 1 Then Exit Sub
        If Me.ListBox1.Items.Count > 0 Then
            Me.ListBox1.SelectedIndex += 1
        End If
    End Sub
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        On Error Resume Next
        ' Stops at the first item. Moving below index 0 is left to the Count check and On Error
        ' Resume Next.
        If Me.ListBox1.SelectedIndex = 0 Then Exit Sub
        If Me.ListBox1.Items.Count > 0 Then
            Me.ListBox1.SelectedIndex -= 1
        End If
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        Load_Cash_Type(ComboBox1.Text)
    End Sub

    Private Sub btn_clear_record_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_clear_record.Click
        clearall()
    End Sub

    Private Sub btn_update_record_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_update_record.Click
        Dim Currency As String = get_parameter(BranchParameters.Default_Currency, False)(0)("value")
        ' A nonzero doc_id means the entry on screen has already been saved, so the handler
        ' refuses to insert it again.
        If IsNull(Me.txt_doc_id.Text, "0") <> "0" Then
            MsgBox("Please,enter amount", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Me.txt_amt.SelectAll()
            Exit Sub
        End If

        If Me.ListBox1.Items.Count > 0 Then
            If IsNothing(Me.ListBox1.SelectedItem) Then
                MsgBox("Please,select transaction name", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                Exit Sub
            End If
            ' A non-numeric amount skips this check. The insert below is wrapped in the same
            ' IsNumeric test, so such an amount saves nothing and shows no message.
            If IsNumeric(Me.txt_amt.Text) Then
                If CDbl(Me.txt_amt.Text) <= 0 Then
                    MsgBox("Please,enter amount more than zero value", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                    Me.txt_amt.SelectAll()
                    Exit Sub
                End If
            End If
            Try
                If IsNumeric(Me.txt_amt.Text) Then
                    If CDbl(Me.txt_amt.Text) <= 0 Then Exit Sub
                    ' A single batch takes max(doc_id)+1 as the new number, inserts the row and
                    ' returns that number. For example, if the highest doc_id is 41 the new row
                    ' gets 42, and an empty table gives isnull(NULL,0)+1 = 1.
                    Dim strSQL As String = "declare @new_doc_id int  ; " & _
                                            "set @new_doc_id = (select isnull(max(doc_id),0)+1 from  pos_cash_trans) ; " & _
                                            "insert into pos_cash_trans (sales_date,emp_id,assign_ref,assign_to,doc_id, amt, descr, pay_id, pay_type, branch_master_id, company_master_id,open_drawer_master_id,pos_shift_id)" &
                                            " values (@sales_date,@emp_id,@assign_ref,@assign_to,@new_doc_id, @amt, @descr, @pay_id, @pay_type, @branch_master_id, @company_master_id,@open_drawer_master_id,@pos_shift_id);" & _
                                            " select @new_doc_id;"

                    Dim CMD_INSERT_HEAD As New SqlCommand(strSQL, Connect)
                    CMD_INSERT_HEAD.CommandType = CommandType.Text


                    CMD_INSERT_HEAD.Parameters.Add("@branch_master_id", branch_master_id)
                    CMD_INSERT_HEAD.Parameters.Add("@pos_shift_id", pos_shift_id)
                    CMD_INSERT_HEAD.Parameters.Add("@amt", Me.txt_amt.Text)

                    CMD_INSERT_HEAD.Parameters.Add("@descr", Me.txt_descr.Text)
                    CMD_INSERT_HEAD.Parameters.Add("@pay_id", Me.ListBox1.SelectedItem("pay_id"))
                    CMD_INSERT_HEAD.Parameters.Add("@pay_type", Me.ComboBox1.Text)
                    CMD_INSERT_HEAD.Parameters.Add("@company_master_id", company_master_id)
                    CMD_INSERT_HEAD.Parameters.Add("@open_drawer_master_id", open_drawer_master_id)
                    CMD_INSERT_HEAD.Parameters.Add("@assign_to", Me.ListBox1.SelectedItem("assign_to"))
                    ' assign_ref is the customer id stored in txt_assign_to.Tag by Button1_Click.
                    ' It is 0 when no customer was picked, as clearall also sets it.
                    CMD_INSERT_HEAD.Parameters.Add("@assign_ref", IsNull(Me.txt_assign_to.Tag, 0))
                    CMD_INSERT_HEAD.Parameters.Add("@emp_id", login_emp_id)

                    CMD_INSERT_HEAD.Parameters.Add("@sales_date", Sales_Date)

                    ' ExecuteScalar returns the first column of the first row of the batch's first
                    ' result set, which is the final "select @new_doc_id".
                    Dim new_doc_id As Integer = CMD_INSERT_HEAD.ExecuteScalar()
                    ' Clearing the old parameters lets the same command object be reused with only
                    ' @new_doc_id.
                    CMD_INSERT_HEAD.Parameters.Clear()


                    CMD_INSERT_HEAD.CommandType = CommandType.Text
                    ' This reads back the doc_id assigned by the insert above. It is
                    ' shown as the number of the entry just saved.
                    CMD_INSERT_HEAD.CommandText = "(select @new_doc_id)"
                    CMD_INSERT_HEAD.Parameters.Add("@new_doc_id", new_doc_id)
                    Dim rd_max_id As SqlDataReader = CMD_INSERT_HEAD.ExecuteReader
                    Dim doc_id As Integer
                    If rd_max_id.HasRows Then
                        rd_max_id.Read()
                        ' If the reader returns no rows, doc_id keeps its default of 0.
                        doc_id = rd_max_id(0)
                    End If
                    rd_max_id.Close()
                    rd_max_id.Dispose()
                    CMD_INSERT_HEAD.Dispose()

                    Me.txt_doc_id.Text = doc_id

                    ' The disabled button together with the doc_id check above blocks a second
                    ' save of the same entry.
                    btn_update_record.Enabled = False
                    print_report(doc_id)
                    MsgBox("Cash Transactions Updated Successfully", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                    GC.Collect()
                End If

            Catch ex As Exception
                Try
                    MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                    GC.Collect()
                Catch SQLex As SqlException
                    MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                End Try
            Finally
                GC.Collect()
            End Try

        End If
    End Sub

    Private Sub btn_find_record_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_find_record.Click
        print_report(CInt(Me.txt_doc_id.Text))
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If Me.ListBox1.SelectedItems.Count > 0 Then
            ' The customer picker opens only when assign_to equals 1. The picked name is shown in
            ' the text box and the customer id goes into Tag, where the insert reads it as
            ' @assign_ref.
            If Me.ListBox1.SelectedItems(0)("assign_to") = 1 Then
                Dim pop As New pop_find()
                pop.Find("select customer_id,customer_name_en", "sl_customer_master", "", "", 1, {"customer_id", "customer_name_en"})
                If pop.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Me.txt_assign_to.Text = pop.DataGridRow.Cells("customer_name_en").Value
                    Me.txt_assign_to.Tag = pop.DataGridRow.Cells("customer_id").Value
                End If

            End If
        End If
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        If Me.ListBox1.SelectedItems.Count > 0 Then
            ' A missing assign_to is treated as 0 and hides the assignment panel. Any other value
            ' shows it.
            If IsNull(Me.ListBox1.SelectedItems(0)("assign_to"), 0) = 0 Then
                Me.pnl_assign_to.Visible = False
            Else
                Me.pnl_assign_to.Visible = True

            End If
        End If
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        Dim rep As New frm_cash_transaction_report()
        ' Both ends of the report's date range are set to the shift date, so the report covers
        ' that single day for this drawer.
        rep.DateTimePicker1.Value = Me.shift_date
        rep.DateTimePicker2.Value = Me.shift_date
        rep.open_drawer_master_id = open_drawer_master_id
        rep.ShowDialog()
    End Sub

    Private Sub btn_keyboard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_keyboard.Click
        Keyboard_Show()
    End Sub
End Class
