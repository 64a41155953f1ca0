' Creates a SQL Server database and fills it from SQL scripts kept in an embedded XML resource,
' then writes the first login and company record and registers the new connection. Run starts when
' the form is shown. It copies the script rows and cleans each name with Get_Name and each body
' with Filter_Query. It then creates the database on one connection and runs the scripts by type
' on a second connection in a fixed order: Tables, Query, View, StoredProcedure, Function,
' TRIGGER. The stop_install flag is checked before each script and between the final steps, and
' when it is set, cancel_setup closes the connection, drops the database and disposes the form. A
' per-row state column records which scripts succeeded and decides whether the run ends with
' errors or enables the next step.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Reflection
Imports System.Xml
Imports code


Public Class frm_apply_wizard
    ''' <summary>
    ''' Set by btn_cancel_Click and by closing without an OK result. Because Run calls
    ''' Application.DoEvents, the close handler can fire and set this while Run is still executing.
    ''' </summary>
    Private stop_install As Boolean = False

    ''' <summary>
    ''' Names script categories; the script rows themselves carry their category as a file_type
    ''' string.
    ''' </summary>
    Public Enum SQLTypes
        StoredProcedure
        View
        Tables
        Query

    End Enum
    ''' <summary>
    ''' Any close that is not the OK set by btn_next_Click counts as cancelling: the flag makes Run
    ''' stop at its next check, and the result is forced to Cancel for the caller.
    ''' </summary>
    Private Sub frm_welcome_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Me.DialogResult <> Windows.Forms.DialogResult.OK Then
            stop_install = True
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If


    End Sub
    ''' <summary>
    ''' A closing bracket in the name is doubled so the name stays inside the bracket quoting, e.g.
    ''' a]b becomes [a]]b]. On Error Resume Next makes every failure silent, so a cancel still
    ''' completes when the database was never created.
    ''' </summary>
    Public Sub drop_database()
        On Error Resume Next
        Dim cn As SqlConnection = frmserver.connect(True)
        Dim cmd As New SqlCommand("drop database [" & Replace(frmserver.Selected_Database, "]", "]]") & "]", cn)
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        cn.Close()
        cn.Dispose()


    End Sub

    ''' <summary>
    ''' Strips prefixes, type suffixes and brackets so the name can be matched against sys.objects
    ''' and used in Run's DROP statements. For example, dbo_GetUsers_StoredProcedure loses dbo_ and
    ''' then _StoredProcedure, giving GetUsers. Replace is case-sensitive and removes every
    ''' occurrence, even inside a name, so my_Table_log becomes my_log.
    ''' </summary>
    Public Function Get_Name(ByVal vl As String) As String


        vl = vl.Replace("dbo_", "")
        vl = vl.Replace("_View", "")
        vl = vl.Replace("_StoredProcedure", "")
        vl = vl.Replace("_TRIGGER", "")
        vl = vl.Replace("_Table", "")
        vl = vl.Replace("dbo.", "")
        vl = vl.Replace("[", "")
        vl = vl.Replace("]", "")
        Return vl

    End Function

    Public Sub Run()

        Try
            'new grapesdata.XML
            Dim grapesdata As New DataSet
            ' Run expects the first table to have file_name, file_data, file_type and file_id
            ' columns; a failure loading it is reported by the outer Catch before anything is
            ' created.
            grapesdata.ReadXml(Me.[GetType]().Assembly.GetManifestResourceStream("Setup_Wizard.grapesdata.xml"), XmlReadMode.Auto)

            Dim run_update As Boolean = False

            ' Cancel is disabled while the database is built and enabled again only at the two
            ' normal end points below, so during the run stop_install can only be set by closing
            ' the form.
            btn_cancel.Enabled = False
            RichTextBox1.AppendText("Please Wait ... ")
            ' Lets the text box repaint before the blocking work; the same calls below also let
            ' the close event run mid-install.
            Application.DoEvents()

            ProgressBar1.Maximum = 0
            Application.DoEvents()

            Dim resercch_Data As New DataSet
            ' Works on a copy so the loaded DataSet stays as read; the added state column becomes
            ' True once that row's script has run without error.
            resercch_Data = grapesdata.Copy
            resercch_Data.Tables(0).Columns.Add("state", GetType(System.Boolean))

            '       get all file name from source and convert to new name
            For Each i As DataRow In resercch_Data.Tables(0).Rows
                ' The string False is converted to the Boolean column type, which the Select
                ' filters below test with state='False'.
                i("state") = "False"
                i("file_name") = Get_Name(CType(i("file_name"), String))
                i("file_data") = Filter_Query(CType(i("file_data"), String))
            Next
            resercch_Data.AcceptChanges()

            'start create database and all Tables ...
            'start Create Database
            ProgressBar1.Maximum = resercch_Data.Tables(0).Rows.Count
            ProgressBar1.Value = 0
            RichTextBox1.AppendText(vbCrLf & "Generating DataBase")

            Dim cn_create As SqlConnection = frmserver.connect(True)
            Dim cmd_create As New SqlCommand("create database [" + Replace(frmserver.Selected_Database, "]", "]]") + "]", cn_create)
            ' Any error creating the database, for example when it already exists, is rethrown
            ' after disposal, so the outer Catch shows it and no script runs.
            Try
                cmd_create.ExecuteNonQuery()
            Catch
                cmd_create.Dispose()
                cn_create.Close()
                cn_create.Dispose()
                Throw
            End Try
            ' Clearing the pools makes the next connect open a fresh physical connection instead
            ' of reusing one from the creation step.
            SqlConnection.ClearAllPools()
            cn_create.Close()
            cn_create.Dispose()
            cmd_create.Dispose()
            ' A close during creation ends the run here, and cancel_setup drops the database that
            ' was just created.
            If stop_install = True Then Me.cancel_setup(cn_create) : Exit Sub
            'end

            Application.DoEvents()
            RichTextBox1.AppendText(vbCrLf & "Start Update DataBase ... Please Wait")

            Dim cn As SqlConnection = frmserver.connect(False)
            Application.DoEvents()

            'start update tables
            Dim Current_File As String = ""
            ' cmd starts as the creation command so it is never Nothing at the final Dispose, even
            ' if no script runs.
            Dim cmd As SqlCommand = cmd_create
            '#########################################################################################
            'start query structure
            '#####################################################////////////////////////////
            For Each r As DataRow In resercch_Data.Tables(0).Select("state='False' and file_type='Tables'", "file_id asc")
                Try
                    ' Exit For leaves only this loop; each later loop checks the flag again on its
                    ' first row, and the cancel itself is handled after the last loop.
                    If stop_install = True Then Exit For
                    Current_File = r("file_name")

                    cmd = New SqlCommand(CType(r("file_data"), String), cn)
                    cmd.CommandType = CommandType.Text
                    cmd.ExecuteNonQuery()
                    ' A row is marked done only after ExecuteNonQuery returns, so a thrown error
                    ' leaves it False for the final check.
                    r("state") = True
                    resercch_Data.AcceptChanges()
                    ProgressBar1.Value += 1
                    Application.DoEvents()
                Catch ex As Exception
                    RichTextBox1.AppendText(vbCrLf + Current_File + " " + "  error " & ex.Message)
                End Try
            Next
            '#############################################################################################################################
            'end query structure
            '#################################################

            '#############################################################################################################################
            'start query structure
            '#################################################
            For Each r As DataRow In resercch_Data.Tables(0).Select("state='False' and file_type='Query'", "file_id asc")
                Try
                    If stop_install = True Then Exit For
                    Current_File = r("file_name")
                    cmd = New SqlCommand(CType(r("file_data"), String), cn)
                    cmd.CommandType = CommandType.Text
                    cmd.ExecuteNonQuery()
                    r("state") = True
                    resercch_Data.AcceptChanges()
                    ProgressBar1.Value += 1
                    Application.DoEvents()
                Catch ex As Exception
                    RichTextBox1.AppendText(vbCrLf + Current_File + " " + "  error " & ex.Message)
                End Try
            Next
            '#############################################################################################################################
            'end query structure
            '#################################################
            '#############################################################################################################################
            'start View
            '#################################################
            For Each r As DataRow In resercch_Data.Tables(0).Select("state='False' and file_type='View'", "file_id asc")
                Try
                    If stop_install = True Then Exit For
                    Current_File = r("file_name")
                    cmd = New SqlCommand(CType(r("file_data"), String), cn)
                    cmd.CommandType = CommandType.Text
                    cmd.ExecuteNonQuery()
                    r("state") = True
                    resercch_Data.AcceptChanges()
                    ProgressBar1.Value += 1
                    Application.DoEvents()
                Catch ex As Exception
                    RichTextBox1.AppendText(vbCrLf + Current_File + " " + "  error " & ex.Message)
                End Try
            Next
            '#############################################################################################################################
            'end View
            '#################################################
            '#############################################################################################################################
            'start StoredProcedure
            '#################################################
            For Each r As DataRow In resercch_Data.Tables(0).Select("state='False' and file_type='StoredProcedure'", "file_id asc")
                Try
                    If stop_install = True Then Exit For
                    Current_File = r("file_name")
                    ' Drops an existing procedure of the same name first so the script's CREATE
                    ' does not fail on an existing object; the name is the one Get_Name cleaned,
                    ' e.g. GetUsers.
                    cmd = New SqlCommand("IF EXISTS (SELECT * FROM sys.objects WHERE type = 'P' AND name = '" & Current_File & "') " &
                      " begin " &
                      "  drop procedure  " & Current_File &
                                                  "   end", cn)
                    cmd.CommandType = CommandType.Text
                    cmd.ExecuteNonQuery()

                    cmd = New SqlCommand(CType(r("file_data"), String), cn)
                    cmd.CommandType = CommandType.Text
                    cmd.ExecuteNonQuery()
                    r("state") = True
                    resercch_Data.AcceptChanges()
                    ProgressBar1.Value += 1
                    Application.DoEvents()
                Catch ex As Exception
                    RichTextBox1.AppendText(vbCrLf + Current_File + " " + "  error " & ex.Message)
                End Try
            Next
            '#############################################################################################################################
            'end StoredProcedure
            '#################################################

            '#############################################################################################################################
            'start Function
            '#################################################
            For Each r As DataRow In resercch_Data.Tables(0).Select("state='False' and file_type='Function'", "file_id asc")
                Try
                    If stop_install = True Then Exit For
                    Current_File = r("file_name")
                    ' Same drop-before-create step for functions; the sys.objects filter covers
                    ' object types TF and FN only.
                    cmd = New SqlCommand("IF EXISTS (SELECT * FROM sys.objects WHERE type in ('TF','FN') AND name = '" & Current_File & "') " &
                      " begin " &
                      "  drop Function  " & Current_File &
                                                  "   end", cn)
                    cmd.CommandType = CommandType.Text
                    cmd.ExecuteNonQuery()

                    cmd = New SqlCommand(CType(r("file_data"), String), cn)
                    cmd.CommandType = CommandType.Text
                    cmd.ExecuteNonQuery()
                    r("state") = True
                    resercch_Data.AcceptChanges()
                    ProgressBar1.Value += 1
                    Application.DoEvents()
                Catch ex As Exception
                    RichTextBox1.AppendText(vbCrLf + Current_File + " " + "  error " & ex.Message)
                End Try
            Next
            '#############################################################################################################################
            'end Function
            '#################################################

            '#############################################################################################################################
            'start TRIGGER
            '#################################################

            For Each r As DataRow In resercch_Data.Tables(0).Select("state='False' and file_type='TRIGGER'", "file_id asc")
                Try
                    If stop_install = True Then Exit For
                    Current_File = r("file_name")
                    ' Same drop-before-create step for triggers, matched by sys.objects type TR.
                    cmd = New SqlCommand("IF EXISTS (SELECT * FROM sys.objects WHERE type = 'TR' AND name = '" & Current_File & "') " &
                      " begin " &
                      "  drop TRIGGER  " & Current_File &
                                                  "   end", cn)
                    cmd.CommandType = CommandType.Text
                    cmd.ExecuteNonQuery()

                    cmd = New SqlCommand(CType(r("file_data"), String), cn)
                    cmd.CommandType = CommandType.Text
                    cmd.ExecuteNonQuery()
                    r("state") = True
                    resercch_Data.AcceptChanges()
                    ProgressBar1.Value += 1
                    Application.DoEvents()
                Catch ex As Exception
                    RichTextBox1.AppendText(vbCrLf + Current_File + " " + "  error " & ex.Message)
                End Try
            Next
            '#############################################################################################################################
            'end TRIGGER
            '#################################################
            SqlConnection.ClearAllPools()
            ' The script connection is closed here; the parameter step below opens its own
            ' connection.
            cn.Close()
            cn.Dispose()
            cmd.Dispose()

            run_update = True

            ' run_update has just been set to True, so the block below always runs unless the
            ' install was cancelled.
            If stop_install = True Then Me.cancel_setup(cn) : Exit Sub

            If run_update = True Then
                Try


                    Application.DoEvents()

                    RichTextBox1.AppendText(vbCrLf & "Creating System Parameters ..")
                    cn = frmserver.connect(False)
                    If stop_install = True Then Me.cancel_setup(cn) : Exit Sub

                    ' Writes the login chosen in frmcompany to the row with emp_id 1; the values
                    ' go in as parameters, so any text is stored as typed.
                    Dim cmd_001_1 As New SqlCommand("update hr_emp_login_data set login_id = @login_id ,password = @password where emp_id=1;", cn)
                    cmd_001_1.CommandType = CommandType.Text
                    cmd_001_1.Parameters.AddWithValue("@login_id", frmcompany.txt_id.Text)
                    cmd_001_1.Parameters.AddWithValue("@password", frmcompany.txt_password.Text)
                    cmd_001_1.ExecuteNonQuery()

                    If stop_install = True Then Me.cancel_setup(cn) : Exit Sub


                    Dim cmd_001_0 As New SqlCommand("update  hr_emp_login_data set login_id = @login_id ,password = @password where emp_id=1;", cn)
                    cmd_001_0.CommandType = CommandType.Text
                    cmd_001_0.Parameters.AddWithValue("@login_id", frmcompany.txt_id.Text)
                    cmd_001_0.Parameters.AddWithValue("@password", frmcompany.txt_password.Text)
                    cmd_001_0.ExecuteNonQuery()

                    If stop_install = True Then Me.cancel_setup(cn) : Exit Sub

                    ' Writes the one entered company name into both name columns and an empty
                    ' register for company_master_id 1.
                    Dim str_updatecunpanydata = "update sys_company_master set company_master_en_name=@company_master_en_name,company_master_ar_name=@company_master_ar_name,register=@register where company_master_id=@company_master_id"
                    Dim company_cmd As New SqlCommand(str_updatecunpanydata, cn)
                    company_cmd.CommandType = CommandType.Text
                    company_cmd.Parameters.AddWithValue("@company_master_id", 1)
                    company_cmd.Parameters.AddWithValue("@company_master_en_name", frmcompany.txt_company_name.Text)
                    company_cmd.Parameters.AddWithValue("@company_master_ar_name", frmcompany.txt_company_name.Text)
                    company_cmd.Parameters.AddWithValue("@register", "")

                    company_cmd.ExecuteNonQuery()

                    Application.DoEvents()
                    If stop_install = True Then Me.cancel_setup(cn) : Exit Sub
                    company_cmd.Dispose()
                    cn.Close()
                    cn.Dispose()
                    ProgressBar1.Value = 0
                    ' The outcome depends on the state column: any script of the six types still
                    ' False means it failed or was skipped, so Next stays disabled. For example,
                    ' 40 rows with one failed view give one match and the error message.
                    If resercch_Data.Tables(0).Select("state='False' and file_type in ('Tables','Query','View','StoredProcedure','Function','TRIGGER')").Length > 0 Then
                        RichTextBox1.AppendText(vbCrLf & "Database Created With Errors ...")
                        btn_cancel.Enabled = True
                        Exit Sub
                    End If
                    RichTextBox1.AppendText(vbCrLf & "Database Created Successfully ...")
                    btn_next.Enabled = True
                    btn_cancel.Enabled = True
                    ' The connection is registered only after a fully successful run, using the
                    ' server, database and credentials from frmserver and a value from
                    ' frmcreatefiles.
                    frm_conn.Add_New_Connection("Grapes", frmserver.cmbServer.Text, frmserver.ComboBox2.Text, frmserver.txt_user_id.Text, frmserver.txt_password.Text, Application.ProductVersion, "REST", frmcreatefiles.TextBox1.Text, True)

                Catch ex As Exception
                    ' A failure in the parameter step also stops the install, drops the database
                    ' and then shows the message.
                    stop_install = True
                    Me.cancel_setup(cn)
                    MsgBox(ex.Message)
                End Try

            End If

        Catch ex As Exception
            ' Errors before the parameter step, such as loading the resource or creating the
            ' database, are only shown; nothing is dropped here.
            MsgBox(ex.Message)
        End Try


    End Sub

    Sub restore_database_file()

    End Sub

    ''' <summary>
    ''' Ends an install: closes the given connection if there is one, clears pools, drops the
    ''' selected database and disposes this form. Callers pass Nothing when no connection is open,
    ''' as the cancel button does.
    ''' </summary>
    Sub cancel_setup(ByVal cn As SqlConnection)
        RichTextBox1.AppendText(vbCrLf & "Process Canceled Created  ...")

        If Not IsNothing(cn) Then
            cn.Close()
            cn.Dispose()

        End If
        ' Idle pooled connections hold the database, so they are cleared before the drop.
        SqlConnection.ClearAllPools()
        ' drop_database swallows its own errors, so the form is disposed even when the drop fails.
        drop_database()
        GC.Collect()
        ' After Dispose the form's controls are gone; Run exits right after each call except the
        ' final Catch, which only shows a message box.
        Me.Dispose()


    End Sub
    ''' <summary>
    ''' Removes what a single SqlCommand batch cannot take, since GO is a client batch separator
    ''' rather than T-SQL. USE statements for two fixed database names become line breaks, so the
    ''' scripts run in the selected database. GO after a line feed, or after a line feed and one
    ''' space, becomes a line break, and the SET ANSI_NULLS and QUOTED_IDENTIFIER lines are removed.
    ''' All matching is case-sensitive.
    ''' </summary>
    Function Filter_Query(ByVal i As String) As String

        i = i.Replace("USE [" + "ait2]", vbCrLf)
        i = i.Replace("USE [" + "ait_erp]", vbCrLf)


        i = i.Replace(vbLf + "GO", vbCrLf)
        i = i.Replace(vbLf + " GO", vbCrLf)

        i = i.Replace("SET ANSI_NULLS ON", "")
        i = i.Replace("SET QUOTED_IDENTIFIER ON", "")
        i = i.Replace("SET QUOTED_IDENTIFIER OFF", "")
        i = i.Replace("SET ANSI_NULLS OFF", "")
        Return i


    End Function

    ''' <summary>
    ''' The button is enabled only after Run finishes, so a click drops the database just built,
    ''' disposes this form and reopens the server form.
    ''' </summary>
    Private Sub btn_cancel_Click(sender As Object, e As EventArgs) Handles btn_cancel.Click
        stop_install = True
        cancel_setup(Nothing)
        frmserver.Show()
    End Sub

    ''' <summary>
    ''' Moves on to the file step; the OK result keeps FormClosing from treating the close as a
    ''' cancel.
    ''' </summary>
    Private Sub btn_next_Click(sender As Object, e As EventArgs) Handles btn_next.Click
        frmcreatefiles.Show()
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' The install starts as soon as the form is first shown, with no further click.
    ''' </summary>
    Private Sub frm_apply_wizard_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Run()

    End Sub
End Class
