' A payment-type dialog for one branch. On load it shows the branch's default payment type, looked
' up through parameter 16 values for the company and branch ids. It can also fill two combo boxes
' from one shared DataSet, pick or clear a picture, and close with OK or Cancel for the caller to
' read.
Imports System.Data.SqlClient
Public Class frm_branch_payment_type
    ''' <summary>
    ''' The Load handler reads these ids, so the caller must set them before showing the form;
    ''' unset, both stay 0.
    ''' </summary>
    Public company_master_id As Integer
    Public branch_master_id As Integer
    ''' <summary>
    ''' Reads payment types whose id is among the parameter 16 values for the given company and
    ''' branch. It then writes the first match's Arabic or English name to txt_defaulte_currency,
    ''' depending on Selected_Language.
    ''' </summary>
    Sub get_defaulte_sys_payment_type_master(company_master_id As Integer, branch_master_id As Integer)
        Try
            Dim dst As New DataSet
            Dim cmd As New SqlCommand("select * from sys_payment_type_master where payment_type_id in  (select value from sys_parameter_value where sys_parameter_id = 16 and company_master_id=@company_master_id and branch_master_id=@branch_master_id)", Connect)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.Add("@company_master_id", SqlDbType.Int)
            cmd.Parameters("@company_master_id").Value = company_master_id
            cmd.Parameters.Add("@branch_master_id", SqlDbType.Int)
            cmd.Parameters("@branch_master_id").Value = branch_master_id
            Dim da As New SqlDataAdapter(cmd)
            da.Fill(dst, "get_defaulte_sys_payment_type_master")
            ' With no match the textbox keeps its current text; with several matches only the
            ' first row returned is used.
            If dst.Tables(0).Rows.Count > 0 Then
                If Selected_Language = "arabic" Then
                    txt_defaulte_currency.Text = dst.Tables(0).Rows(0).Item("payment_type_ar_name")
                Else
                    txt_defaulte_currency.Text = dst.Tables(0).Rows(0).Item("payment_type_en_name")
                End If
            End If
            dst.Dispose()
            da.Dispose()
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles ToolStripButton6.Click
        Display_Desktop()
    End Sub

    Private Sub btn_close_Click(sender As Object, e As EventArgs) Handles btn_close.Click
        Me.Close()
    End Sub

    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs) Handles ToolStripButton7.Click
        Keyboard_Show()
    End Sub

    ''' <summary>
    ''' Holds both combo tables. Fill appends to an existing table, so a second call to
    ''' load_assign_to adds the rows again plus another None row.
    ''' </summary>
    Dim dst_sys_assign_to_master As New DataSet
    Sub load_assign_to()
        Try


            Dim cmd As New SqlCommand("select * from sys_assign_to_master order by assign_to", Connect)
            cmd.CommandType = CommandType.Text
            Dim da As New SqlDataAdapter(cmd)
            da.Fill(dst_sys_assign_to_master, "sys_assign_to_master")

            ' The None row, value "0", is added after the sorted query rows, so it appears last in
            ' the combo. AcceptChanges marks it unchanged like the fetched rows.
            Dim emp As DataRow = dst_sys_assign_to_master.Tables("sys_assign_to_master").Rows.Add()
            emp("assign_to") = "0"
            emp("assign_to_name") = "None"
            dst_sys_assign_to_master.AcceptChanges()

            cmb_assign.DataSource = dst_sys_assign_to_master.Tables("sys_assign_to_master")
            cmb_assign.ValueMember = "assign_to"
            cmb_assign.DisplayMember = "assign_to_name"

            ' Only child payment types, with a non-null parent, are listed, and the combo always
            ' displays the English name.
            cmd = New SqlCommand("select payment_type_id, parent_payment_type_id, payment_type_en_name, payment_type_ar_name from sys_payment_type_master where sys_payment_type_master.parent_payment_type_id is not null", Connect)
            cmd.CommandType = CommandType.Text
            Dim da_mod As New SqlDataAdapter(cmd)
            da_mod.Fill(dst_sys_assign_to_master, "sys_payment_type_master")


            cmb_payment_type.DataSource = dst_sys_assign_to_master.Tables("sys_payment_type_master")
            cmb_payment_type.ValueMember = "payment_type_id"
            cmb_payment_type.DisplayMember = "payment_type_en_name"
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Try


            OpenFileDialog3.FilterIndex = 0
            If OpenFileDialog3.ShowDialog = Windows.Forms.DialogResult.OK Then
                If (OpenFileDialog3.FileName) <> "" Then

                    ' The old image is disposed only after the swap, so the picture box never
                    ' shows a disposed image. It also frees the file lock Image.FromFile keeps.
                    Dim old_image As Image = PictureBox1.Image
                    PictureBox1.Image = Image.FromFile(OpenFileDialog3.FileName)
                    If old_image IsNot Nothing Then old_image.Dispose()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ' Detach first, then dispose, for the same reason as in Button3_Click.
        Dim old_image As Image = PictureBox1.Image
        PictureBox1.Image = Nothing
        If old_image IsNot Nothing Then old_image.Dispose()
    End Sub

    Private Sub frm_branch_payment_type_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Call get_defaulte_sys_payment_type_master(company_master_id, branch_master_id)
    End Sub

    ''' <summary>
    ''' The selected tree node's Name must equal a payment_type_id in the combo's table for
    ''' SelectedValue to take effect.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs)
        Dim frm As New frm_select_sys_payment_type_master

        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            cmb_payment_type.SelectedValue = frm.TreeView1.SelectedNode.Name

        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Setting DialogResult on a modal form closes it and returns this value from ShowDialog.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
End Class
