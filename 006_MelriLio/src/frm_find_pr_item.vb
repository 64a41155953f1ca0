' Item search dialog: every edit of the search box calls a stored procedure that looks up
' inventory items by the field the checked radio button names, and binds the results to the grid.
' Only the code, barcode, factor and name columns are shown, in the current language.
' Double-clicking a row stores it in selected_record and closes the dialog with OK. Escape or the
' cancel button closes it with Cancel, so the caller should read selected_record only after an OK
' result.
Imports System.Data.SqlClient
Public Class frm_find_pr_item


    Sub load_units_master()

        Try


            Dim qr As String
            qr = "load_inv_unit_master"
            Dim cmd As SqlCommand
            cmd = New SqlCommand(qr, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@active", 1)
            Dim da As SqlDataAdapter = New SqlDataAdapter(cmd)
            Dim ds As New DataSet
            da.Fill(ds, "inv_unit_master")

        Catch ex As Exception
            MsgBox(ex)
        End Try
    End Sub
    Sub Find()

        Try


            Dim find_by As String
            ' The radio buttons are tested in turn, so if several were checked the last one tested
            ' would win; the doc-ref button maps to the search mode "all".
            If rd_doc_ref.Checked Then
                find_by = "all"
            End If
            If rd_item_code.Checked Then
                find_by = "itemcode"
            End If
            If rd_barcode.Checked Then
                find_by = "barcode"
            End If
            If rd_name.Checked Then
                find_by = "enname"
            End If
            If rd_other_name.Checked Then
                find_by = "othername"
            End If
            Dim ds As New DataSet()
            Dim qr As String
            qr = "find_inv_item_master"
            Dim cmd As New SqlCommand(qr, Connect)

            ' Parameter names must match the stored procedure exactly, including the spelling
            ' "@finby"; the top count passed is 20.
            cmd.Parameters.Add("@value", txt_find.Text)
            cmd.Parameters.Add("@finby", find_by)
            cmd.Parameters.Add("@topcount", 20)

            cmd.CommandType = CommandType.StoredProcedure

            Dim da As New SqlDataAdapter()
            da.SelectCommand = cmd
            Dim ds2 As New DataSet()
            da.Fill(ds, "find_inv_item_master")

            ' Setting DataMember selects the named table from the DataSet, and rebinding rebuilds
            ' the grid columns, so their visibility is reset below on every search.
            DataGridView1.DataSource = ds
            DataGridView1.DataMember = "find_inv_item_master"
            If DataGridView1.Rows.Count > 0 Then
                DataGridView1.Focus()
                DataGridView1.Rows(0).Selected = True
            End If
            ' Hide everything, then reveal chosen columns by name; if a name is missing from the
            ' result, Columns(name) returns Nothing and the exception lands in the Catch.
            For Each c As DataGridViewColumn In DataGridView1.Columns
                c.Visible = False
            Next
            DataGridView1.Columns("item_code").Visible = True
            DataGridView1.Columns("barcode").Visible = True
            DataGridView1.Columns("factor").Visible = True
            ' Only the exact lowercase value "arabic" shows Arabic names; any other value shows
            ' the English ones.
            If Selected_Language = "arabic" Then
                DataGridView1.Columns("item_master_ar_name").Visible = True
                DataGridView1.Columns("unit_master_ar_name").Visible = True
            Else
                DataGridView1.Columns("item_master_en_name").Visible = True
                DataGridView1.Columns("unit_master_en_name").Visible = True
            End If

        Catch ex As Exception
            MsgBox(ex)

        End Try

    End Sub

    Private Sub btn_select_Click(sender As Object, e As EventArgs) Handles btn_select.Click

    End Sub

    Private Sub txt_find_KeyDown(sender As Object, e As KeyEventArgs) Handles txt_find.KeyDown
        Select Case (e.KeyCode)
            Case Keys.Enter
                btn_select_Click(sender, New System.EventArgs)
            Case Keys.Escape
                DialogResult = System.Windows.Forms.DialogResult.Cancel
            Case Keys.Down
                DataGridView1.Focus()

        End Select
    End Sub

    Private Sub DataGridView1_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView1.KeyDown
        If e.KeyCode = Keys.Enter Then
            btn_select_Click(sender, New System.EventArgs)

        End If
    End Sub

    Private Sub txt_find_TextChanged(sender As Object, e As EventArgs) Handles txt_find.TextChanged

        ' Find moves focus to the grid whenever rows come back, so focus is returned here to let
        ' typing continue.
        Find()
        txt_find.Focus()

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles btn_cancel.Click
        DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' CurrentRow is Nothing when the grid has no rows, so OK is only set once a row exists.
        If Not IsNothing(DataGridView1.CurrentRow) Then
            selected_record = DataGridView1.CurrentRow
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub frm_find_pr_item_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        Select Case (e.KeyCode)
            Case Keys.Enter
                btn_select_Click(sender, New System.EventArgs)
            Case Keys.Escape
                DialogResult = System.Windows.Forms.DialogResult.Cancel
            Case Keys.Down
                DataGridView1.Focus()

        End Select
    End Sub
    Public selected_record As DataGridViewRow
    Private Sub frm_find_pr_item_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Skips the database call when the form is opened in the Visual Studio designer.
        If Not Me.DesignMode Then
            load_units_master()
        End If

    End Sub

    Private Sub DataGridView1_SelectionChanged(sender As Object, e As EventArgs) Handles DataGridView1.SelectionChanged

    End Sub
End Class
