' Maintains the kitchen printers of a chosen branch and the item groups each printer receives, and
' controls the Windows service that does the printing. Choosing a company loads its branches,
' choosing a branch loads its printers into DataGridView1, and moving that grid's current row
' loads the printer's groups into dg_groups, so each list depends on the selection above it.
' Printer rows are written with one insert-or-update batch, groups through stored procedures, and
' dst_groups is the in-memory copy used to skip groups already assigned. On load the form restores
' company, branch, refresh rate and price flag from Kitchen_Print_config, and on closing it writes
' them back between stopping and restarting the service.
Imports System.Data.SqlClient
Public Class frm_pos_kitchen_printer_master
    ''' <summary>
    ''' Replaced by a new DataSet on every printer reload; its table load_pos_kitchen_printer_master
    ''' is what DataGridView1 binds to.
    ''' </summary>
    Private pos_kitchen_printer_master As DataSet
    ''' <summary>
    ''' Groups of the current printer, replaced on every group reload and read by if_added_groups
    ''' and Button1_Click, which returns early while this is still Nothing.
    ''' </summary>
    Private dst_groups As DataSet
    Private myProcess As Process
    ''' <summary>
    ''' Every service operation below finds its service by comparing ServiceController.ServiceName
    ''' with this value, read through the service_name property.
    ''' </summary>
    Private _service_name As String = "Grapes Central Printing Service"
    ''' <summary>
    ''' Last status seen by Timer1_Elapsed, used by btn_status_DropDownOpening. Until the first tick
    ''' it holds 0, which matches none of the Select cases there, so all three menu items stay
    ''' enabled.
    ''' </summary>
    Dim servicestatus As ServiceProcess.ServiceControllerStatus
    ''' <summary>
    ''' Starts as a fresh settings object; the Load handler replaces it with what Load_Config
    ''' returns.
    ''' </summary>
    Private _Kitchen_Print_config As New SolviLor.Kitchen_Printing_Settings
    ''' <summary>
    ''' Fills cmb_branches from the load_sys_branch_master stored procedure for one company, showing
    ''' Arabic or English names by the global language setting.
    ''' </summary>
    Public Sub load_sys_branch_master(ByVal company_master_id As Integer)
        Try
            Dim dt As New DataSet
            Dim sql As String = "load_sys_branch_master"
            Dim cmd As New SqlClient.SqlCommand(sql, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@company_master_id", company_master_id)
            Dim da As New SqlClient.SqlDataAdapter(cmd)
            da.Fill(dt, "load_sys_branch_master")
            Me.cmb_branches.DataSource = dt.Tables("load_sys_branch_master")
            If Selected_Language = "arabic" Then
                Me.cmb_branches.DisplayMember = "branch_master_ar_name"
            Else
                Me.cmb_branches.DisplayMember = "branch_master_en_name"
            End If
            ' Setting ValueMember last raises ValueMemberChanged, which
            ' cmb_branches_SelectedValueChanged also handles, so the selected branch's printers
            ' load once SelectedValue is an id and not a row.
            Me.cmb_branches.ValueMember = "branch_master_id"
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern as load_sys_branch_master for the company list. It has no Return, so its result
    ''' is Nothing; Load calls it only for its effect on cmb_company.
    ''' </summary>
    Public Function load_sys_company_master()
        Try
            Dim Sql = "load_sys_company_master"
            Dim cmd As New SqlClient.SqlCommand(Sql, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            Dim da As New SqlClient.SqlDataAdapter(cmd)
            Dim dt As New DataSet
            da.Fill(dt, "load_sys_company_master")
            Me.cmb_company.DataSource = dt.Tables("load_sys_company_master")
            ' Any language value other than arabic shows English names.
            If Selected_Language = "arabic" Then
                Me.cmb_company.DisplayMember = "company_master_ar_name"
            Else
                Me.cmb_company.DisplayMember = "company_master_en_name"
            End If
            ' Setting ValueMember raises ValueMemberChanged, handled by
            ' cmb_company_SelectedValueChanged, so the first company's branches load right away.
            Me.cmb_company.ValueMember = "company_master_id"
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Function
    ''' <summary>
    ''' Runs only at run time, not in the designer, since it reaches the database and the saved
    ''' settings. The company list is filled first so that restoring SelectedValue below can find
    ''' the saved id in the bound list.
    ''' </summary>
    Private Sub frm_pos_kitchen_printer_master_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Not Me.DesignMode Then
            load_sys_company_master()
            Try
                ' The property is public and may have been set to Nothing, and Load_Config is
                ' called on an instance.
                If IsNothing(Kitchen_Print_config) Then
                    Kitchen_Print_config = New SolviLor.Kitchen_Printing_Settings
                End If
                ' Load_Config's return value replaces the instance it was called on.
                Kitchen_Print_config = Kitchen_Print_config.Load_Config

                ' Each saved value falls back through IsNull to a default: the global company and
                ' branch ids, a refresh rate of 5, and price printing off. Setting the company
                ' first reloads the branch list through its change handler, so the branch is then
                ' chosen from that company's branches.
                cmb_company.SelectedValue = IsNull(Kitchen_Print_config.Company_master_id, company_master_id)
                cmb_branches.SelectedValue = IsNull(Kitchen_Print_config.Branch_master_id, branch_master_id)
                nm_refresh_rate.Value = IsNull(Kitchen_Print_config.Synch_Rate, 5)
                chk_display_price.Checked = IsNull(Kitchen_Print_config.Print_Total_Price_In_Kitchen, False)
            Catch ex As Exception

            End Try

        End If
    End Sub

    ''' <summary>
    ''' Handles both value and ValueMember changes; the IsNumeric test skips the calls raised while
    ''' SelectedValue is still a bound row or Nothing during binding.
    ''' </summary>
    Private Sub cmb_company_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_company.SelectedValueChanged, cmb_company.ValueMemberChanged
        If IsNumeric(Me.cmb_company.SelectedValue) Then
            load_sys_branch_master(Me.cmb_company.SelectedValue)
        End If
    End Sub
    ''' <summary>
    ''' Loads every printer of one branch with a parameterized query and binds it to DataGridView1.
    ''' Rebinding moves the current row, which raises SelectionChanged and reloads that printer's
    ''' groups.
    ''' </summary>
    Public Function load_pos_kitchen_printer_master(ByVal branch_master_id As Integer)
        Try
            Dim sql As String = "select * from pos_kitchen_printer_master where branch_master_id =@branch_master_id"
            Dim cmd As New SqlClient.SqlCommand(sql, Connect)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.Add("@branch_master_id", branch_master_id)
            Dim da As New SqlClient.SqlDataAdapter(cmd)
            pos_kitchen_printer_master = New DataSet
            da.Fill(pos_kitchen_printer_master, "load_pos_kitchen_printer_master")
            Me.DataGridView1.DataSource = pos_kitchen_printer_master
            DataGridView1.DataMember = "load_pos_kitchen_printer_master"
            ' The id and branch columns are hidden but stay in the grid, because the edit, delete
            ' and group handlers read pos_kitchen_printer_id from the current row's cells.
            DataGridView1.Columns("pos_kitchen_printer_id").Visible = False
            DataGridView1.Columns("branch_master_id").Visible = False
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Function

    ''' <summary>
    ''' Adds a printer to the selected branch through frm_config_pos_kitchen_printer_master, and
    ''' only when a numeric branch is selected.
    ''' </summary>
    Private Sub btn_sub_add_Click(sender As Object, e As EventArgs) Handles btn_sub_add.Click
        Try

            If IsNumeric(Me.cmb_branches.SelectedValue) Then
                Dim frm As New frm_config_pos_kitchen_printer_master
                If frm.ShowDialog = DialogResult.OK Then
                    Dim sql As String
                    ' @check counts rows carrying @pos_kitchen_printer_id: 0 selects the insert,
                    ' anything above selects the update, which also stamps modifiy_date with the
                    ' server time.
                    sql &= "declare @check int ; set @check = (select count(pos_kitchen_printer_id) from pos_kitchen_printer_master where pos_kitchen_printer_id=@pos_kitchen_printer_id);"
                    sql &= "if @check = 0   begin   insert into pos_kitchen_printer_master (printer_design_id,pos_kitchen_printer_name,pos_kitchen_printer_path,branch_master_id) values (@printer_design_id, @pos_kitchen_printer_name,@pos_kitchen_printer_path,@branch_master_id)  end ; "
                    sql &= "if @check > 0   begin   update pos_kitchen_printer_master set   printer_design_id=@printer_design_id,pos_kitchen_printer_name=@pos_kitchen_printer_name,pos_kitchen_printer_path=@pos_kitchen_printer_path,branch_master_id=@branch_master_id  ,modifiy_date=(getdate()) where pos_kitchen_printer_id=@pos_kitchen_printer_id end  ;"

                    Dim cmd As New SqlClient.SqlCommand(sql, Connect)
                    cmd.CommandType = CommandType.Text
                    ' The id passed here is 0, so the batch inserts unless a row with id 0 already
                    ' exists.
                    cmd.Parameters.Add("@pos_kitchen_printer_id", 0)
                    cmd.Parameters.Add("@pos_kitchen_printer_name", frm.txt_printer_name.Text)
                    cmd.Parameters.Add("@pos_kitchen_printer_path", frm.txt_printer_path.Text)
                    cmd.Parameters.Add("@branch_master_id", Me.cmb_branches.SelectedValue)
                    ' The design id stored is the dialog combo's SelectedIndex, a zero-based
                    ' position; the edit handler puts it back into SelectedIndex the same way.
                    cmd.Parameters.Add("@printer_design_id", frm.cmb_system_language.SelectedIndex)
                    cmd.ExecuteNonQuery()
                    ' Reloading from the database makes the new row appear with the id the
                    ' database stored for it.
                    load_pos_kitchen_printer_master(Me.cmb_branches.SelectedValue)
                    ' frmsplash is asked to reload its printer list for branch_master_id, the
                    ' module-level id, not the branch chosen in the combo.
                    frmsplash.load_pos_kitchen_printer_master(branch_master_id)
                End If

            End If
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the same dialog prefilled from the current row and runs the same batch with that row's
    ''' real id, so the update path runs; the printer takes the branch currently selected in
    ''' cmb_branches.
    ''' </summary>
    Private Sub btn_sub_edit_Click(sender As Object, e As EventArgs) Handles btn_sub_edit.Click
        Try

            If Not IsNothing(Me.DataGridView1.CurrentRow) Then
                Dim frm As New frm_config_pos_kitchen_printer_master
                Dim pos_kitchen_printer_id As Integer = Me.DataGridView1.CurrentRow.Cells("pos_kitchen_printer_id").Value
                frm.txt_printer_name.Text = Me.DataGridView1.CurrentRow.Cells("pos_kitchen_printer_name").Value
                frm.txt_printer_path.Text = Me.DataGridView1.CurrentRow.Cells("pos_kitchen_printer_path").Value
                ' A NULL printer_design_id opens the dialog at index 0.
                frm.cmb_system_language.SelectedIndex = IsNull(Me.DataGridView1.CurrentRow.Cells("printer_design_id").Value, 0)
                If frm.ShowDialog = DialogResult.OK Then
                    Dim sql As String
                    sql &= "declare @check int ; set @check = (select count(pos_kitchen_printer_id) from pos_kitchen_printer_master where pos_kitchen_printer_id=@pos_kitchen_printer_id);"
                    sql &= "if @check = 0   begin   insert into pos_kitchen_printer_master (printer_design_id,pos_kitchen_printer_name,pos_kitchen_printer_path,branch_master_id) values (@printer_design_id, @pos_kitchen_printer_name,@pos_kitchen_printer_path,@branch_master_id)  end ; "
                    sql &= "if @check > 0   begin   update pos_kitchen_printer_master set   printer_design_id=@printer_design_id,pos_kitchen_printer_name=@pos_kitchen_printer_name,pos_kitchen_printer_path=@pos_kitchen_printer_path,branch_master_id=@branch_master_id  ,modifiy_date=(getdate()) where pos_kitchen_printer_id=@pos_kitchen_printer_id end  ;"

                    Dim cmd As New SqlClient.SqlCommand(sql, Connect)
                    cmd.CommandType = CommandType.Text
                    cmd.Parameters.Add("@pos_kitchen_printer_id", pos_kitchen_printer_id)
                    cmd.Parameters.Add("@pos_kitchen_printer_name", frm.txt_printer_name.Text)
                    cmd.Parameters.Add("@pos_kitchen_printer_path", frm.txt_printer_path.Text)
                    cmd.Parameters.Add("@branch_master_id", Me.cmb_branches.SelectedValue)
                    cmd.Parameters.Add("@printer_design_id", frm.cmb_system_language.SelectedIndex)
                    cmd.ExecuteNonQuery()
                    load_pos_kitchen_printer_master(Me.cmb_branches.SelectedValue)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub
    ''' <summary>
    ''' Reached both from the user's choice and from the binding in load_sys_branch_master.
    ''' </summary>
    Private Sub cmb_branches_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_branches.SelectedValueChanged, cmb_branches.ValueMemberChanged
        If IsNumeric(Me.cmb_branches.SelectedValue) Then
            load_pos_kitchen_printer_master(Me.cmb_branches.SelectedValue)
        End If
    End Sub

    ''' <summary>
    ''' Deletes the current printer through the delete_pos_kitchen_printer_master procedure after a
    ''' Yes answer. MsgBox returns MsgBoxResult.Yes, whose value 6 equals DialogResult.Yes, so the
    ''' comparison holds.
    ''' </summary>
    Private Sub btn_sub_delete_Click(sender As Object, e As EventArgs) Handles btn_sub_delete.Click
        Try

            If Not IsNothing(Me.DataGridView1.CurrentRow) Then
                If MsgBox("Are you sure you want to delete selected kitchen printer?", MsgBoxStyle.YesNo, MessageBoxIcon.Exclamation) = DialogResult.Yes Then
                    Dim sql As String = "delete_pos_kitchen_printer_master"
                    Dim cmd As New SqlClient.SqlCommand(sql, Connect)
                    cmd.CommandType = CommandType.StoredProcedure
                    cmd.Parameters.Add("@pos_kitchen_printer_id", DataGridView1.CurrentRow.Cells("pos_kitchen_printer_id").Value)
                    cmd.ExecuteNonQuery()
                    ' The reload rebinds the grid, so the groups grid follows the new current row.
                    load_pos_kitchen_printer_master(Me.cmb_branches.SelectedValue)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub
    ''' <summary>
    ''' Loads the groups assigned to one printer, filtered also by the selected company and branch,
    ''' and binds them to dg_groups with specifications_id hidden. Replacing dst_groups here keeps
    ''' if_added_groups checking against the current printer only.
    ''' </summary>
    Public Sub load_pos_kitchen_printer_groups(pos_kitchen_printer_id As Integer)
        Try
            Dim sql As String = "load_pos_kitchen_printer_groups"
            Dim cmd As New SqlClient.SqlCommand(sql, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@pos_kitchen_printer_id", pos_kitchen_printer_id)
            cmd.Parameters.Add("@company_master_id", Me.cmb_company.SelectedValue)
            cmd.Parameters.Add("@branch_master_id", Me.cmb_branches.SelectedValue)
            Dim da As New SqlClient.SqlDataAdapter(cmd)
            dst_groups = New DataSet
            da.Fill(dst_groups, "load_pos_kitchen_printer_groups")
            Me.dg_groups.DataSource = dst_groups
            dg_groups.DataMember = "load_pos_kitchen_printer_groups"
            dg_groups.Columns("specifications_id").Visible = False
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub
    ''' <summary>
    ''' Each change of the current printer row reloads its groups.
    ''' </summary>
    Private Sub DataGridView1_SelectionChanged(sender As Object, e As EventArgs) Handles DataGridView1.SelectionChanged
        Try
            If Not IsNothing(Me.DataGridView1.CurrentRow) Then
                load_pos_kitchen_printer_groups(Me.DataGridView1.CurrentRow.Cells("pos_kitchen_printer_id").Value)
            End If
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub
    ''' <summary>
    ''' Looks the group id up in dst_groups' first table with a DataTable.Select filter; for group
    ''' 12 the filter text is specifications_id=12 and any match returns True. Callers must have
    ''' loaded dst_groups first, as Button1_Click checks.
    ''' </summary>
    Public Function if_added_groups(group_id As Integer) As Boolean
        If dst_groups.Tables(0).Select("specifications_id=" & group_id).Length > 0 Then
            Return True

        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Assigns one group to one printer through the update_pos_kitchen_printer_items procedure.
    ''' Errors are shown and swallowed, so a calling loop carries on with the next group.
    ''' </summary>
    Public Sub update_pos_kitchen_printer_items(ByVal specifications_id As Integer, ByVal pos_kitchen_printer_id As Integer)
        Try
            Dim sql As String = "update_pos_kitchen_printer_items"

            Dim cmd As New SqlClient.SqlCommand(sql, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@pos_kitchen_printer_id", pos_kitchen_printer_id)
            cmd.Parameters.Add("@specifications_id", specifications_id)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub
    ''' <summary>
    ''' Removes one group from one printer through the delete_pos_kitchen_printer_items procedure;
    ''' the caller reloads the group grid afterwards.
    ''' </summary>
    Public Sub delete_pos_kitchen_printer_items(specifications_id As Integer, pos_kitchen_printer_id As Integer)
        Try
            Dim sql = "delete_pos_kitchen_printer_items"
            Dim cmd As New SqlClient.SqlCommand(sql, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@pos_kitchen_printer_id", pos_kitchen_printer_id)
            cmd.Parameters.Add("@specifications_id", specifications_id)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub
    ''' <summary>
    ''' Adds the groups picked in frm_load_pos_groups to the current printer. It needs a current
    ''' printer row and a loaded dst_groups, and the picker receives the selected company and
    ''' branch.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If IsNothing(Me.DataGridView1.CurrentRow) OrElse IsNothing(dst_groups) Then
            Exit Sub
        End If
        Dim frm As New frm_load_pos_groups
        frm.company_master_id = Me.cmb_company.SelectedValue
        frm.branch_master_id = Me.cmb_branches.SelectedValue
        If frm.ShowDialog = DialogResult.OK Then
            ' Each value in the returned collection is a tree node whose Name is used as the group
            ' id and whose Text as the English name.
            Dim list = mdl_item_master.get_tree_selected_items(frm.TreeView1)
            For Each node As TreeNode In list.Values
                ' Groups already listed are skipped, so picking a group that is already assigned
                ' writes nothing.
                If if_added_groups(node.Name) = False Then
                    ' The row joins the local table before the next node is checked, so a second
                    ' node with the same Name in this loop is also skipped.
                    Dim row As DataRow = dst_groups.Tables(0).Rows.Add
                    row("specifications_id") = node.Name
                    row("specifications_en_name") = node.Text
                    ' AcceptChanges only marks the local row unchanged; the database write is the
                    ' procedure call that follows.
                    dst_groups.AcceptChanges()
                    update_pos_kitchen_printer_items(row("specifications_id"), DataGridView1.CurrentRow.Cells("pos_kitchen_printer_id").Value)
                End If
            Next
            ' frmsplash reloads its item and printer data once after the loop, again for the
            ' module-level branch_master_id.
            frmsplash.load_pos_kitchen_printer_items(branch_master_id)
            frmsplash.load_pos_kitchen_printer_master(branch_master_id)
        End If
    End Sub

    ''' <summary>
    ''' Removes the selected group from the current printer after a Yes answer, then reloads the
    ''' group grid from the database rather than removing the local row.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If Not IsNothing(Me.dg_groups.CurrentRow) Then
            If MsgBox("Are you sure you want to delete selected group items ?", MsgBoxStyle.YesNo, MessageBoxIcon.Exclamation) = DialogResult.Yes Then
                delete_pos_kitchen_printer_items(Me.dg_groups.CurrentRow.Cells("specifications_id").Value, DataGridView1.CurrentRow.Cells("pos_kitchen_printer_id").Value)
                load_pos_kitchen_printer_groups(DataGridView1.CurrentRow.Cells("pos_kitchen_printer_id").Value)
            End If
        End If
    End Sub
#Region "windows services"
    Public Property service_name() As String
        Get
            Return _service_name
        End Get
        Set(ByVal value As String)
            _service_name = value
        End Set
    End Property

    ''' <summary>
    ''' Runs msiexec on the service package written beside the executable: quiet install of all
    ''' features into the application folder, no restart, and a verbose log to log.txt in that
    ''' folder. It blocks until msiexec exits.
    ''' </summary>
    Public Function InstallSoftware() As Boolean
        Dim setup_process = New Process
        setup_process.StartInfo.FileName = "MSIEXEC.EXE"

        Dim LocalApplicationPath As String = Application.StartupPath
        Dim msifilepath = LocalApplicationPath + "\SetupGrapesPrintingService.msi"
        Dim args As String = " /q /i " + """" & msifilepath & """" + " TARGETDIR=" + """" + LocalApplicationPath + """" + " PRODUCTDIR=" + """" + LocalApplicationPath + """" + " ADDLOCAL=ALL " + " /norestart " + "/L*V " + """" & LocalApplicationPath + "/log.txt" & """"
        setup_process.StartInfo.Arguments = args
        setup_process.StartInfo.Verb = "runas"
        setup_process.StartInfo.UseShellExecute = False
        setup_process.Start()
        ' The process is looked up again by id and waited on, so ExitCode can be read once msiexec
        ' has ended.
        Dim p1 = Process.GetProcessById(setup_process.Id)
        If p1 IsNot Nothing Then

            p1.WaitForExit()
        End If
        ' The value comes from msiexec's exit code: 0 is success, and 3010 is success with a
        ' restart still pending.
        Return setup_process.ExitCode = 0 OrElse setup_process.ExitCode = 3010
    End Function
    ''' <summary>
    ''' Writes the embedded installer resource to disk, runs it, and on success starts the installed
    ''' service when it is not already running.
    ''' </summary>
    Private Sub Install_Service()
        Try

            ' Any earlier copy is removed first; a failure, such as there being no file, is
            ' ignored.
            Try
                My.Computer.FileSystem.DeleteFile(Application.StartupPath + "\SetupGrapesPrintingService.msi")
            Catch ex As Exception

            End Try

            Dim ms As New IO.MemoryStream(My.Resources.SetupGrapesPrintingService)

            ' OpenOrCreate does not truncate an existing file, which is why the old copy is
            ' deleted above; otherwise a shorter package written over a longer one would keep the
            ' old trailing bytes.
            Dim fs As New IO.FileStream(Application.StartupPath + "\SetupGrapesPrintingService.msi", IO.FileMode.OpenOrCreate)
            ms.WriteTo(fs)
            ms.Close()
            fs.Close()
            If (InstallSoftware()) Then
                MsgBox("Service Installed", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                ' The service list is read only after msiexec has returned, so the new service can
                ' be found by name.
                Dim allServices As ServiceProcess.ServiceController() = ServiceProcess.ServiceController.GetServices()
                For Each sc As ServiceProcess.ServiceController In allServices
                    If (sc.ServiceName = service_name) Then
                        If sc.Status <> ServiceProcess.ServiceControllerStatus.Running Then
                            sc.Start()
                        End If
                    End If
                Next
                MsgBox("service installed", MsgBoxStyle.OkOnly, MessageBoxIcon.None)

            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub


    ''' <summary>
    ''' Polls the installed services and copies the matching one's status into btn_status and
    ''' servicestatus; when none matches, both keep their last values.
    ''' </summary>
    Private Sub Timer1_Elapsed(sender As Object, e As Timers.ElapsedEventArgs) Handles Timer1.Elapsed
        Dim allServices As ServiceProcess.ServiceController() = ServiceProcess.ServiceController.GetServices()
        For Each sc As ServiceProcess.ServiceController In allServices
            Application.DoEvents()
            If (sc.ServiceName = service_name) Then
                btn_status.Text = sc.Status.ToString
                servicestatus = sc.Status
            End If
        Next
    End Sub
    ''' <summary>
    ''' Starts the service when Stopped and resumes it when Paused; any other state is left as it
    ''' is. It does not wait for Running, and all errors are swallowed.
    ''' </summary>
    Public Sub StartService()
        Try
            Dim allServices As ServiceProcess.ServiceController() = ServiceProcess.ServiceController.GetServices()
            For Each sc As ServiceProcess.ServiceController In allServices
                If (sc.ServiceName = service_name) Then
                    Select Case sc.Status
                        Case ServiceProcess.ServiceControllerStatus.Stopped
                            sc.Start()
                        Case ServiceProcess.ServiceControllerStatus.Paused
                            sc.Continue()
                    End Select
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Requests a stop and waits at most 30 seconds. A timeout, or a stop request the service
    ''' refuses, throws and is swallowed by the empty handler.
    ''' </summary>
    Public Sub Stop_Service()
        Try
            Dim allServices As ServiceProcess.ServiceController() = ServiceProcess.ServiceController.GetServices()
            For Each sc As ServiceProcess.ServiceController In allServices
                If (sc.ServiceName = service_name) Then

                    sc.Stop()
                    sc.WaitForStatus(ServiceProcess.ServiceControllerStatus.Stopped, TimeSpan.FromSeconds(30))
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Same start-or-resume logic as StartService, for the start menu item.
    ''' </summary>
    Private Sub StartToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles btn_start.Click
        Dim allServices As ServiceProcess.ServiceController() = ServiceProcess.ServiceController.GetServices()
        For Each sc As ServiceProcess.ServiceController In allServices
            If (sc.ServiceName = service_name) Then
                Select Case sc.Status
                    Case ServiceProcess.ServiceControllerStatus.Stopped
                        sc.Start()
                    Case ServiceProcess.ServiceControllerStatus.Paused
                        sc.Continue()
                End Select
            End If
        Next
    End Sub

    ''' <summary>
    ''' Enables all three items, then disables the ones that do not apply to the last polled status:
    ''' Running disables start, Paused disables pause, Stopped disables pause and stop. Transition
    ''' states leave all three enabled.
    ''' </summary>
    Private Sub btn_status_DropDownOpening(sender As Object, e As EventArgs) Handles btn_status.DropDownOpening
        btn_start.Enabled = True
        btn_paus.Enabled = True
        btn_stop.Enabled = True

        Select Case servicestatus
            Case ServiceProcess.ServiceControllerStatus.Running
                btn_start.Enabled = False
            Case ServiceProcess.ServiceControllerStatus.Paused
                btn_paus.Enabled = False
            Case ServiceProcess.ServiceControllerStatus.Stopped
                btn_paus.Enabled = False
                btn_stop.Enabled = False
        End Select
    End Sub

    ''' <summary>
    ''' Pauses without waiting; the new state reaches btn_status on a later timer tick.
    ''' </summary>
    Private Sub btn_paus_Click(sender As Object, e As EventArgs) Handles btn_paus.Click
        Dim allServices As ServiceProcess.ServiceController() = ServiceProcess.ServiceController.GetServices()
        For Each sc As ServiceProcess.ServiceController In allServices
            If (sc.ServiceName = service_name) Then
                sc.Pause()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Stops without waiting, unlike Stop_Service.
    ''' </summary>
    Private Sub btn_stop_Click(sender As Object, e As EventArgs) Handles btn_stop.Click
        Dim allServices As ServiceProcess.ServiceController() = ServiceProcess.ServiceController.GetServices()
        For Each sc As ServiceProcess.ServiceController In allServices
            If (sc.ServiceName = service_name) Then
                sc.Stop()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Installs only when no service with service_name exists; otherwise it reports the service as
    ''' installed and returns.
    ''' </summary>
    Private Sub ToolStripStatusLabel2_Click(sender As Object, e As EventArgs) Handles lbl_install_service.Click
        Dim allServices As ServiceProcess.ServiceController() = ServiceProcess.ServiceController.GetServices()
        For Each sc As ServiceProcess.ServiceController In allServices
            If (sc.ServiceName = service_name) Then
                MsgBox("already service installed,can not install twice !!!", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
                Exit Sub
            End If

        Next
        Install_Service()
    End Sub

#End Region

    Public Property Kitchen_Print_config() As SolviLor.Kitchen_Printing_Settings
        Get
            Return _Kitchen_Print_config
        End Get
        Set(ByVal value As SolviLor.Kitchen_Printing_Settings)
            _Kitchen_Print_config = value
        End Set
    End Property

    ''' <summary>
    ''' Copies the form's choices and the server, database and credentials held in conn.con into the
    ''' settings, then saves them between the service stop and start.
    ''' </summary>
    Private Sub frm_pos_kitchen_printer_master_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Try
            Kitchen_Print_config.Company_master_id = Me.cmb_company.SelectedValue
            Kitchen_Print_config.Branch_master_id = Me.cmb_branches.SelectedValue
            ' The numeric control's Decimal value is rounded to the nearest integer, halves to
            ' even, so 2.5 is saved as 2.
            Kitchen_Print_config.Synch_Rate = Convert.ToInt32(Me.nm_refresh_rate.Value)
            Kitchen_Print_config.Print_Total_Price_In_Kitchen = Me.chk_display_price.Checked
            Kitchen_Print_config.Server_Name = conn.con.servername
            Kitchen_Print_config.Database_Name = conn.con.databasename
            Kitchen_Print_config.User_id = conn.con.userid
            Kitchen_Print_config.Password = conn.con.password
            ' Stop_Service waits, at most 30 seconds, until the service has stopped, so StartService
            ' then finds it Stopped and restarts it.
            Stop_Service()
            ' Save_config receives the same instance it is called on.
            Kitchen_Print_config.Save_config(Kitchen_Print_config)
            StartService()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try

    End Sub
End Class
