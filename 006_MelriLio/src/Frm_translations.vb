''' <summary>
''' Edits per-language captions for controls on this project's forms, stored in the sys_controls and
''' sys_control_translations tables. On load it fills the language combo, lists form types found by
''' reflection, then Load_All binds a grid of the chosen form's controls that has one editable
''' column named after the chosen language, prefilled from saved translations. Ending a cell edit
''' rewrites that control's stored translation and then calls
''' frmsplash.load_sys_control_translations. Button1 passes a fresh instance's controls to
''' myform.check_control_information, and Button2 deletes the selected controls. Each action ends by
''' rebuilding the grid through Load_All.
''' </summary>
Public Class frm_translations
    ''' <summary>
    ''' Rebuilt by every Load_All call. Table 0 holds the form's controls plus the blank language
    ''' column, and table 1 holds the saved translations for that form and language.
    ''' </summary>
    Dim dst_controls As DataSet = Nothing
    Public Sub Load_project_forms()
        ' When a type has no base type, reading BaseType.Name raises an error, and this line lets
        ' the loop skip that type instead of stopping.
        On Error Resume Next
        Dim assm As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly()
        Dim t() As System.Type = assm.GetTypes
        Dim assembly_type As System.Type

        For Each assembly_type In t
            ' Only types whose direct base is myform or Form are listed, by short name. Classes
            ' derived from those classes further down are not listed.
            Select Case assembly_type.BaseType.Name
                Case "myform"
                    cmbformname.Items.Add(assembly_type.Name)
                Case "Form"
                    cmbformname.Items.Add(assembly_type.Name)
                Case Else
            End Select
        Next
    End Sub
    Sub Load_All(ByVal langname As String, ByVal formname As String)
        Try
            ' Adds an empty column aliased to the language name. Any closing bracket is doubled so
            ' the name stays one identifier, so "Fr]x" becomes [Fr]]x]. Only the seven listed
            ' control types are returned.
            Dim sql_command As String = "select *,'' as [" & Replace(langname, "]", "]]") & _
                "] from sys_controls where form_name=@form_name and control_type in ('Label','RadioButton','Button','GroupBox','CheckBox'," & _
                "'ToolStripMenuItem','ToolStripButton');" & _
                "select * from sys_control_translations where form_name=@form_name and language_master_id=@language_master_id"

            Dim sql_cmd As New SqlClient.SqlCommand(sql_command, Connect)
            sql_cmd.Parameters.AddWithValue("@form_name", formname)
            sql_cmd.Parameters.AddWithValue("@language_master_id", cmb_language.SelectedValue)
            Dim da As New SqlClient.SqlDataAdapter(sql_cmd)
            dst_controls = New DataSet
            ' Both result sets fill in one call. The first table gets this name, and the second
            ' becomes "sys_control_translations1", so the grid below binds to the controls list.
            da.Fill(dst_controls, "sys_control_translations")
            DataGridView1.DataSource = dst_controls
            DataGridView1.DataMember = "sys_control_translations"
            For Each col As DataGridViewColumn In DataGridView1.Columns
                col.ReadOnly = True
                col.DefaultCellStyle.BackColor = Color.LightGray
            Next
            ' The header of the editable column equals langname. CellEndEdit later reads the
            ' edited value by cmb_language.Text, so both must name the same language.
            DataGridView1.Columns(langname).ReadOnly = False
            DataGridView1.Columns(langname).DefaultCellStyle.BackColor = Color.White
            DataGridView1.Columns("control_type").Visible = False
            DataGridView1.Columns("form_name").Visible = False
            DataGridView1.Columns("sys_control_id").Visible = False

            For Each RowList As DataRow In dst_controls.Tables(0).Rows
                Dim DrLIST() As DataRow
                ' The form and control names are concatenated into the filter text. Only the first
                ' matching translation is copied.
                DrLIST = dst_controls.Tables(1).Select("form_name='" & formname & "' and control_name='" & RowList("control_name") & "'")
                If DrLIST.Length > 0 Then
                    RowList(langname) = DrLIST(0)("control_caption_language")
                End If
                ' Marks the copied values as original, so the grid's table carries no pending
                ' changes.
                dst_controls.AcceptChanges()
            Next
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub
    Sub Fill_employee_language()
        Try
            Dim sql_command As String = "SELECT   * from hr_language_master"
            Dim sql_cmd As New SqlClient.SqlCommand(sql_command, Connect)
            sql_cmd.CommandType = CommandType.Text
            Dim DataSet_language As New DataSet
            Dim da As New SqlClient.SqlDataAdapter(sql_cmd)
            da.Fill(DataSet_language, "load_hr_emp_languages")
            sql_cmd.Dispose()
            cmb_language.DataSource = DataSet_language.Tables(0)
            cmb_language.DisplayMember = "language_en_name"
            cmb_language.ValueMember = "language_master_id"
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub
    ''' <summary>
    ''' The order matters: the language list must be bound first, so cmb_language.Text and
    ''' SelectedValue exist when Load_All reads them.
    ''' </summary>
    Private Sub frm_translations_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Fill_employee_language()
        Load_project_forms()
        Load_All(cmb_language.Text, cmbformname.Text)
    End Sub

    Private Sub cmbformname_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbformname.SelectedValueChanged
        Load_All(cmb_language.Text, cmbformname.Text)
    End Sub

    Private Sub cmb_language_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_language.SelectedValueChanged
        ' While the combo is being bound, SelectedValue can still be a whole DataRowView rather
        ' than an id, and reloading is skipped then.
        If TypeOf (cmb_language.SelectedValue) Is DataRowView Then
        Else
            Load_All(cmb_language.Text, cmbformname.Text)
        End If
    End Sub

    ''' <summary>
    ''' The delete followed by the insert leaves one row per control, form and language. The delete
    ''' matches on the combo's form name, while the insert takes form_name from the grid row.
    ''' </summary>
    Private Sub DataGridView1_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit
        Dim sql_command As String = "delete sys_control_translations where control_name=@control_name and form_name=@selected_form_name and language_master_id=@language_master_id;"
        sql_command = sql_command & "insert into sys_control_translations (language_master_id, control_name, form_name, control_caption, control_caption_language) values (@language_master_id, @control_name, @form_name, @control_caption, @control_caption_language);"
        Dim insert As New SqlClient.SqlCommand(sql_command, Connect)
        insert.Parameters.AddWithValue("@selected_form_name", cmbformname.Text)
        insert.Parameters.AddWithValue("@language_master_id", cmb_language.SelectedValue)
        insert.Parameters.AddWithValue("@control_name", DataGridView1.Rows(e.RowIndex).Cells("control_name").Value)
        insert.Parameters.AddWithValue("@form_name", DataGridView1.Rows(e.RowIndex).Cells("form_name").Value)
        insert.Parameters.AddWithValue("@control_caption", DataGridView1.Rows(e.RowIndex).Cells("control_caption").Value)
        insert.Parameters.AddWithValue("@control_caption_language", DataGridView1.Rows(e.RowIndex).Cells(cmb_language.Text).Value)
        insert.ExecuteNonQuery()
        frmsplash.load_sys_control_translations()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            Dim newframe As Form = New Form
            Dim formname As String = cmbformname.Text
            ' The type name is built as the entry assembly's name, a dot and the form name, so a
            ' lookup finds only forms whose namespace equals that name.
            Dim assm As System.Reflection.Assembly = System.Reflection.Assembly.GetEntryAssembly
            Dim formnameT = assm.GetName.Name + "." + formname
            newframe = CType(assm.CreateInstance(formnameT), Form)
            Dim ctls As New ControlsCollection(newframe)
            For Each ctrl As Control In ctls.Controls
                ' Lets the UI process pending messages while the controls are walked.
                Application.DoEvents()
                If IsNothing(dst_translation) = False Then
                    Select Case ctrl.GetType.Name
                        ' Menu strips are ignored. Caption controls and the form are passed on
                        ' with their current text.
                        Case "MenuStrip"
                        Case "Label", "LinkLabel", "Button", "RadioButton", "GroupBox", "Form"
                            My.Forms.myform.check_control_information(newframe.Name, ctrl.Name, ctrl.GetType.Name, ctrl.Text)
                        Case "ToolStrip"

                            ' Only ToolStripButton items are passed on, and other strip items are
                            ' skipped.
                            For Each Item In CType(ctrl, ToolStrip).Items
                                If TypeOf Item Is ToolStripButton Then
                                    My.Forms.myform.check_control_information(newframe.Name, Item.Name, Item.GetType.Name, Item.Text)
                                End If
                            Next
                    End Select
                End If

            Next
            Load_All(cmb_language.Text, cmbformname.Text)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Each selected control is removed from both tables by control name and the combo's form
        ' name. The grid is reloaded once, after all rows are deleted.
        For Each rowsel As DataGridViewRow In DataGridView1.SelectedRows
            Dim sql_command As String = "delete sys_control_translations where control_name=@control_name and form_name=@form_name;"
            sql_command = sql_command & "delete from sys_controls where control_name=@control_name and form_name=@form_name;"
            Dim insert As New SqlClient.SqlCommand(sql_command, Connect)
            insert.Parameters.AddWithValue("@control_name", rowsel.Cells("control_name").Value)
            insert.Parameters.AddWithValue("@form_name", cmbformname.Text)
            insert.ExecuteNonQuery()
        Next
        Load_All(cmb_language.Text, cmbformname.Text)
    End Sub

    Private Sub cmbformname_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbformname.SelectedIndexChanged

    End Sub
End Class
