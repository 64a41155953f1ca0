''' <summary>
''' Lets the user choose a privilege type, shows its privilege values in the form's controls, and
''' saves edits back to the database. A control takes part when its Tag is numeric: the Tag is a
''' sys_privilage_id, STextBox controls hold a text value and CheckBox controls hold a True/False
''' value. Loading runs fill_privilage, which fills dst_privilage, and then load_tab, which merges
''' the stored values into the "param" rows and pushes them into the controls. Saving goes the other
''' way: control values go into the "param" rows, the type row is written through a stored
''' procedure, and then the type's value rows are deleted and inserted again. Callers run
''' clear_value before fill_privilage, because load_tab only writes to controls that have a matching
''' "param" row.
''' </summary>
Public Class frm_user_privilage
    ''' <summary>
    ''' Id of the privilege type being edited; 0 after a clear, and overwritten by the id the save
    ''' procedure returns.
    ''' </summary>
    Dim sys_privilage_type_id As Integer
    ''' <summary>
    ''' Holds the "param" table (one row per privilege) and the "value" table (stored values for the
    ''' current type); each save rebuilds the database rows from "param".
    ''' </summary>
    Dim dst_privilage As New DataSet
    Private Sub btn_find_record_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim frm As New pop_find
        ' Lists the types for the current company_master_id; the string array maps each column to
        ' its grid caption.
        frm.Find("select sys_privilage_type_id,sys_privilage_type_name", "sys_privilage_type_master", "company_master_id=" & company_master_id, "", 0, _
                 New String() {"sys_privilage_type_name:Privilage", _
                               "sys_privilage_type_id:Privilage ID"})
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            sys_privilage_type_id = CInt(frm.DataGridRow.Cells("sys_privilage_type_id").Value)
            txt_privilage_name.Text = CStr(frm.DataGridRow.Cells("sys_privilage_type_name").Value)
            ' Resets the tagged controls first, so any control without a matching "param" row
            ' shows 0 or False instead of the previous type's value.
            clear_value()
            fill_privilage(sys_privilage_type_id)
        End If

    End Sub
    Public Sub fill_privilage(ByVal sys_privilage_type_id As Integer)
        Try
            ' A new DataSet each time, so tables from an earlier load cannot remain.
            dst_privilage = New DataSet
            Dim sql As String = "load_sys_privilage_master"
            Dim com As New SqlClient.SqlCommand(sql, Connect)
            com.CommandType = CommandType.StoredProcedure
            com.Parameters.Add("@sys_privilage_type_id", sys_privilage_type_id)
            Dim da As New SqlClient.SqlDataAdapter(com)
            ' The procedure returns two result sets; Fill names them "load_sys_privilage_master"
            ' and "load_sys_privilage_master1", and the next two lines rename them by position, so
            ' their order matters.
            da.Fill(dst_privilage, "load_sys_privilage_master")
            dst_privilage.Tables(0).TableName = "param"
            dst_privilage.Tables(1).TableName = "value"
            load_tab()
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub

    Public Sub clear_value()
        For Each fld_ctrol As Control In (New ControlsCollection(Me)).Controls
            ' Only controls whose Tag is numeric are privilege fields; the type name is matched
            ' exactly, so other control types are left alone.
            If IsNumeric(fld_ctrol.Tag) Then
                Select Case fld_ctrol.GetType().Name
                    Case "STextBox"
                        CType(fld_ctrol, STextBox).Text = 0
                    Case "CheckBox"
                        CType(fld_ctrol, CheckBox).Checked = False
                End Select
            End If
        Next
    End Sub
    Public Sub load_tab()
        Try
            ' Copies each stored value onto its "param" row by id. For example, a "value" row with
            ' sys_privilage_id 5 and value 1 sets the "param" row for id 5 to 1.
            For Each row As DataRow In dst_privilage.Tables("param").Rows
                ' When the type has no stored values, the loop makes no Select calls and the
                ' "param" rows keep whatever the procedure returned.
                If dst_privilage.Tables("value").Rows.Count > 0 Then
                    Dim r() As DataRow = dst_privilage.Tables("value").Select("sys_privilage_id=" & row("sys_privilage_id"))
                    If r.Length > 0 Then
                        row("sys_privilage_value") = r(0)("sys_privilage_value")
                        dst_privilage.AcceptChanges()
                    End If
                End If

            Next

            ' Pushes the merged values into the controls; the Tag becomes the filter, so Tag "5"
            ' selects with "sys_privilage_id=5".
            For Each fld_ctrol As Control In (New ControlsCollection(Me)).Controls
                If IsNumeric(fld_ctrol.Tag) Then
                    Select Case fld_ctrol.GetType().Name
                        Case "STextBox"
                            Dim row As DataRow() = dst_privilage.Tables("param").Select("sys_privilage_id=" & fld_ctrol.Tag)
                            If row.Length > 0 Then
                                If Not IsNothing(row(0)) Then
                                    ' Passes 0 as the fallback to IsNull for a missing value.
                                    CType(fld_ctrol, STextBox).Text = IsNull(row(0)("sys_privilage_value"), 0)
                                Else
                                    CType(fld_ctrol, STextBox).Text = 0
                                End If
                            End If
                        Case "CheckBox"
                            Dim row As DataRow() = dst_privilage.Tables("param").Select("sys_privilage_id=" & fld_ctrol.Tag)
                            If row.Length > 0 Then
                                If Not IsNothing(row(0)) Then
                                    ' For a checkbox the stored value is used as a Boolean, with
                                    ' False passed as the fallback.
                                    CType(fld_ctrol, CheckBox).Checked = IsNull(row(0)("sys_privilage_value"), False)
                                Else
                                    CType(fld_ctrol, CheckBox).Checked = False
                                End If
                            End If
                    End Select
                End If
            Next


        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try


    End Sub
    Private Sub btn_update_record_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' The BindingSource is used as a filtered view over "param", so each tagged control
            ' can find its own row.
            Dim dr As New BindingSource(dst_privilage, "param")
            For Each fld_crol As Control In (New ControlsCollection(Me)).Controls
                If IsNumeric(fld_crol.Tag) Then
                    ' After the filter, Current is Nothing when no "param" row has this id, and
                    ' such controls are skipped.
                    dr.Filter = "sys_privilage_id=" & fld_crol.Tag
                    If Not IsNothing(dr.Current) Then
                        Select Case fld_crol.GetType().Name
                            Case "STextBox"
                                ' Writes through the DataRowView of the filtered row, so the value
                                ' lands in the "param" table itself.
                                dr.Current("sys_privilage_value") = CType(fld_crol, STextBox).Text
                            Case "CheckBox"
                                dr.Current("sys_privilage_value") = CType(fld_crol, CheckBox).Checked
                        End Select
                    End If
                End If
            Next
            dst_privilage.AcceptChanges()

            Dim sql As String = "update_sys_privilage_type_master"
            Dim com As New SqlClient.SqlCommand(sql, Connect)
            com.CommandType = CommandType.StoredProcedure
            ' The id parameter is InputOutput: the current id goes in, and the procedure's value
            ' is read back after execution.
            com.Parameters.Add("@sys_privilage_type_id", SqlDbType.Int).Direction = ParameterDirection.InputOutput
            com.Parameters("@sys_privilage_type_id").Value = sys_privilage_type_id
            com.Parameters.Add("@sys_privilage_type_name", txt_privilage_name.Text)
            com.Parameters.Add("@company_master_id", company_master_id)
            com.ExecuteNonQuery()
            ' The delete and inserts below use the id read back here, not the one that was sent.
            sys_privilage_type_id = com.Parameters("@sys_privilage_type_id").Value

            ' Removes every stored value for the type so the inserts below can replace the whole
            ' set; each "param" row becomes one new row.
            sql = "delete sys_privilage_type_value where sys_privilage_type_id=" & sys_privilage_type_id
            com = New SqlClient.SqlCommand(sql, Connect)
            com.ExecuteNonQuery()
            For Each curr_row As DataRow In dst_privilage.Tables("param").Rows
                sql = "insert into sys_privilage_type_value (sys_privilage_type_id,sys_privilage_id,sys_privilage_value) values (@sys_privilage_type_id, @sys_privilage_id,@sys_privilage_value);"
                com = New SqlClient.SqlCommand(sql, Connect)
                com.CommandType = CommandType.Text
                com.Parameters.Add("@sys_privilage_type_id", sys_privilage_type_id)
                com.Parameters.Add("@sys_privilage_id", curr_row("sys_privilage_id"))
                ' A value is sent as whatever the row holds: the text from an STextBox, or a
                ' Boolean from a CheckBox.
                com.Parameters.Add("@sys_privilage_value", curr_row("sys_privilage_value"))
                com.ExecuteNonQuery()
            Next


        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try


    End Sub
    Private Sub btn_clear_record_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txt_privilage_name.Text = ""
        clear_value()
        sys_privilage_type_id = 0
        ' Reloads with id 0, so the controls show the values the procedure returns for type 0.
        fill_privilage(0)
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Dim frm As New frm_sys_page_privilage
        ' Saves first so that sys_privilage_type_id holds the stored id before it is handed over
        ' through the Tag of the page form's name box.
        btn_update_record_Click(sender, New EventArgs)
        frm.txt_privilage_name.Text = txt_privilage_name.Text
        frm.txt_privilage_name.Tag = sys_privilage_type_id
        frm.ShowDialog()

    End Sub

    ''' <summary>
    ''' Does the same reset as btn_clear_record_Click.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        txt_privilage_name.Text = ""
        clear_value()
        sys_privilage_type_id = 0
        fill_privilage(0)
    End Sub

    ''' <summary>
    ''' Runs the same save steps as btn_update_record_Click and then confirms with a message; the
    ''' message only appears when no step threw.
    ''' </summary>
    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        Try
            Dim dr As New BindingSource(dst_privilage, "param")
            For Each fld_crol As Control In (New ControlsCollection(Me)).Controls
                If IsNumeric(fld_crol.Tag) Then
                    dr.Filter = "sys_privilage_id=" & fld_crol.Tag
                    If Not IsNothing(dr.Current) Then
                        Select Case fld_crol.GetType().Name
                            Case "STextBox"
                                dr.Current("sys_privilage_value") = CType(fld_crol, STextBox).Text
                            Case "CheckBox"
                                dr.Current("sys_privilage_value") = CType(fld_crol, CheckBox).Checked
                        End Select
                    End If
                End If
            Next
            dst_privilage.AcceptChanges()

            Dim sql As String = "update_sys_privilage_type_master"
            Dim com As New SqlClient.SqlCommand(sql, Connect)
            com.CommandType = CommandType.StoredProcedure
            com.Parameters.Add("@sys_privilage_type_id", SqlDbType.Int).Direction = ParameterDirection.InputOutput
            com.Parameters("@sys_privilage_type_id").Value = sys_privilage_type_id
            com.Parameters.Add("@sys_privilage_type_name", txt_privilage_name.Text)
            com.Parameters.Add("@company_master_id", company_master_id)
            com.ExecuteNonQuery()
            ' The following delete and inserts use the id that the procedure returns here.
            sys_privilage_type_id = com.Parameters("@sys_privilage_type_id").Value

            sql = "delete sys_privilage_type_value where sys_privilage_type_id=" & sys_privilage_type_id
            com = New SqlClient.SqlCommand(sql, Connect)
            com.ExecuteNonQuery()
            For Each curr_row As DataRow In dst_privilage.Tables("param").Rows
                sql = "insert into sys_privilage_type_value (sys_privilage_type_id,sys_privilage_id,sys_privilage_value) values (@sys_privilage_type_id, @sys_privilage_id,@sys_privilage_value);"
                com = New SqlClient.SqlCommand(sql, Connect)
                com.CommandType = CommandType.Text
                com.Parameters.Add("@sys_privilage_type_id", sys_privilage_type_id)
                com.Parameters.Add("@sys_privilage_id", curr_row("sys_privilage_id"))
                com.Parameters.Add("@sys_privilage_value", curr_row("sys_privilage_value"))
                com.ExecuteNonQuery()
            Next

            MsgBox("User Rights Changed", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub

    ''' <summary>
    ''' Does the same find-and-load as btn_find_record_Click.
    ''' </summary>
    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click
        Dim frm As New pop_find
        frm.Find("select sys_privilage_type_id,sys_privilage_type_name", "sys_privilage_type_master", "company_master_id=" & company_master_id, "", 0, _
                 New String() {"sys_privilage_type_name:Privilage", _
                               "sys_privilage_type_id:Privilage ID"})
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            sys_privilage_type_id = CInt(frm.DataGridRow.Cells("sys_privilage_type_id").Value)
            txt_privilage_name.Text = CStr(frm.DataGridRow.Cells("sys_privilage_type_name").Value)
            clear_value()
            fill_privilage(sys_privilage_type_id)
        End If
    End Sub

    Private Sub btn_close_Click(sender As Object, e As EventArgs) Handles btn_close.Click
        Me.Close()
    End Sub

    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs) Handles ToolStripButton7.Click
        Keyboard_Show()
    End Sub

    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles ToolStripButton6.Click
        Display_Desktop()
    End Sub
End Class
