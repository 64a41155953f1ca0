' Builds the application database from scripts embedded in the assembly and reports progress in a
' text box and progress bar. Showing the form starts Run, which creates the database, runs the
' scripts in a fixed order of types, and then writes the first login and company name into the new
' tables. The stop_install flag is shared by the close handler, the cancel button and Run. Run
' checks it between steps, and cancel_setup drops the partly built database. The Next button is
' enabled only when every script ran without error.
Imports System.Data.SqlClient

Public Class frm_apply_wizard
    ''' <summary>
    ''' Becomes True when the user cancels or closes the form, or when the parameter stage fails.
    ''' Because Run calls Application.DoEvents, a click or close can set this while Run is still
    ''' looping, and the next row or checkpoint sees it.
    ''' </summary>
    Dim stop_install As Boolean = False


    ''' <summary>
    ''' btn_next sets DialogResult to OK before the form closes, so any other way of closing counts
    ''' as a cancel and raises the stop flag.
    ''' </summary>
    Private Sub frm_welcome_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If DialogResult <> Windows.Forms.DialogResult.OK Then
            stop_install = True
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If
    End Sub


    ''' <summary>
    ''' Errors are ignored, so a drop that fails, for example because the database does not exist,
    ''' returns quietly. A closing bracket in the name is doubled, so "a]b" becomes [a]]b].
    ''' </summary>
    Public Sub drop_database()
        On Error Resume Next
        Dim CN As SqlClient.SqlConnection
        CN = frmserver.connect(True)
        Dim CMD As New SqlCommand("drop database [" & frmserver.Selected_Database.Replace("]", "]]") & "]", CN)
        CMD.ExecuteNonQuery()
        CMD.Dispose()
        CN.Close()
        CN.Dispose()
    End Sub
    ''' <summary>
    ''' Strips the type markers and schema prefixes from a script name, one case-sensitive replace
    ''' after another. The order matters: "dbo.[GetOrders]" becomes "[GetOrders]" and then
    ''' "GetOrders". A marker such as "_View" is removed wherever it appears, not only at the end.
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
    ''' <summary>
    ''' Runs on the UI thread and calls DoEvents between steps so the log and the progress bar
    ''' repaint. Each script type has its own connection and loop. A failing script is logged and
    ''' left unmarked while the loop moves on to the next script.
    ''' </summary>
    Public Sub Run()
        Try
            Dim data As New DataSet

            ' Table 0 of the resource holds the scripts (file_name, file_data, file_type, file_id,
            ' version_id). Table 1 holds the version rows.
            data.ReadXml(Me.GetType().Assembly.GetManifestResourceStream("Setup_Wizard.grapesdata.xml"), System.Data.XmlReadMode.Auto)
            btn_cancel.Enabled = False
            RichTextBox1.AppendText("Please Wait ... ")
            Application.DoEvents()
            ProgressBar1.Maximum = 0
            Application.DoEvents()
            Dim Actived_Version As New DataSet
            ' Sorting by version_id descending puts the newest version first. Its first column
            ' becomes Application_Version, and the fixed string assigned just above is kept only
            ' when table 1 has no rows.
            Dim Version_Rows() As DataRow = data.Tables(1).Select("", "version_id desc")
            frmcreatefiles.Application_Version = "1.1.16"
            If Version_Rows.Length > 0 Then
                frmcreatefiles.Application_Version = Version_Rows(0).Item(0)
            End If
            ' Working on a copy keeps the added state column and the cleaned names and scripts out
            ' of the loaded data.
            Actived_Version = data.Copy
            Actived_Version.Tables(0).Columns.Add("state", GetType(Boolean))

            For Each row As DataRow In Actived_Version.Tables(0).Rows
                ' The string "False" is converted to the Boolean column type. The Select filters
                ' later compare state to 'False' to find rows that have not run yet.
                row("state") = "False"
                row("file_name") = Get_Name(row("file_name"))
                row("file_data") = Filter_Query(row("file_data"))
            Next
            Actived_Version.AcceptChanges()
            ' Each script that succeeds adds one to the bar, so the bar reaches its maximum only
            ' if every row runs.
            ProgressBar1.Maximum = Actived_Version.Tables(0).Rows.Count
            ProgressBar1.Value = 0

            RichTextBox1.AppendText(vbNewLine & "Generating DataBase")
            ' Tells the catch whether the database already exists. If CREATE failed there is
            ' nothing to drop, so only the form is disposed. Otherwise cancel_setup drops the
            ' database.
            Dim db_created As Boolean = False
            Try
                Using CN As SqlClient.SqlConnection = frmserver.connect(True)
                    Using CMD As New SqlCommand("CREATE DATABASE [" & frmserver.Selected_Database.Replace("]", "]]") & "]", CN)
                        CMD.ExecuteNonQuery()
                        db_created = True
                    End Using
                    SqlClient.SqlConnection.ClearAllPools()
                End Using
                ' A cancel during database creation is honoured here, before any script runs.
                If stop_install = True Then
                    cancel_setup(Nothing)
                    Exit Sub
                End If
            Catch ex As Exception
                MsgBox("Error creating database: " & ex.Message)
                If db_created Then cancel_setup(Nothing) Else Dispose()
                Exit Sub
            End Try
            Application.DoEvents()
            RichTextBox1.AppendText(vbNewLine & "Start Update DataBase ... Please Wait")
            Application.DoEvents()
            Dim file_name As String = ""

            ' Tables run first, then Query, View, StoredProcedure, Function and TRIGGER, so later
            ' objects find the tables they refer to. Within a type, rows run in file_id order.
            ' file_name keeps the current script's name so the error line can show it.
            Using CN As SqlClient.SqlConnection = frmserver.connect(False)
                For Each row As DataRow In Actived_Version.Tables(0).Select("state='False' and file_type='Tables'", "file_id asc")
                    Try
                        If stop_install = True Then Exit For
                        file_name = row.Item("file_name").ToString
                        Using CMD As New SqlCommand(row.Item("file_data").ToString, CN)
                            CMD.CommandType = CommandType.Text
                            CMD.ExecuteNonQuery()
                        End Using
                        ' A row marked True is left out of the final check for failed scripts.
                        row("state") = True
                        Actived_Version.AcceptChanges()
                        ProgressBar1.Value += 1
                        Application.DoEvents()
                    Catch ex As Exception
                        RichTextBox1.AppendText(vbNewLine & file_name & "   error " & ex.Message)

                    End Try

                Next
            End Using

            Using CN As SqlClient.SqlConnection = frmserver.connect(False)
                For Each row As DataRow In Actived_Version.Tables(0).Select("state='False' and file_type='Query'", "file_id asc")
                    Try
                        If stop_install = True Then Exit For
                        file_name = row.Item("file_name").ToString
                        Using CMD As New SqlCommand(row.Item("file_data").ToString, CN)
                            CMD.CommandType = CommandType.Text
                            CMD.ExecuteNonQuery()
                        End Using
                        row("state") = True
                        Actived_Version.AcceptChanges()
                        ProgressBar1.Value += 1
                        Application.DoEvents()
                    Catch ex As Exception
                        RichTextBox1.AppendText(vbNewLine & file_name & "   error " & ex.Message)
                    End Try

                Next
            End Using
            Using CN As SqlClient.SqlConnection = frmserver.connect(False)
                For Each row As DataRow In Actived_Version.Tables(0).Select("state='False' and file_type='View'", "file_id asc")
                    Try
                        If stop_install = True Then Exit For
                        file_name = row.Item("file_name").ToString
                        Using CMD As New SqlCommand(row.Item("file_data").ToString, CN)
                            CMD.CommandType = CommandType.Text
                            CMD.ExecuteNonQuery()
                        End Using
                        row("state") = True
                        Actived_Version.AcceptChanges()
                        ProgressBar1.Value += 1
                        Application.DoEvents()
                    Catch ex As Exception
                        RichTextBox1.AppendText(vbNewLine & file_name & "   error " & ex.Message)
                    End Try

                Next
            End Using
            Using CN As SqlClient.SqlConnection = frmserver.connect(False)
                ' These rows are sorted by version_id and then file_id. When two versions of one
                ' procedure exist, say versions 1 and 2, version 2 runs last: the drop below
                ' removes version 1 and the create installs version 2.
                For Each row As DataRow In Actived_Version.Tables(0).Select("state='False' and file_type='StoredProcedure'", "version_id,file_id asc")
                    Try
                        If stop_install = True Then Exit For
                        file_name = row.Item("file_name").ToString
                        ' The cleaned name is used both as a string literal to look up sys.objects
                        ' and as the object name in DROP.
                        Dim Drop_Query As String = String.Format("IF EXISTS (SELECT * FROM sys.objects WHERE type = 'P' AND name = '{0}') DROP PROCEDURE {1}", file_name, file_name)
                        Using CMD As New SqlCommand(Drop_Query, CN)
                            CMD.CommandType = CommandType.Text
                            CMD.ExecuteNonQuery()
                        End Using

                        Using CMD As New SqlCommand(row.Item("file_data").ToString, CN)
                            CMD.CommandType = CommandType.Text
                            CMD.ExecuteNonQuery()
                        End Using

                        row("state") = True
                        Actived_Version.AcceptChanges()
                        ProgressBar1.Value += 1
                        Application.DoEvents()
                    Catch ex As Exception
                        RichTextBox1.AppendText(vbNewLine & file_name & "   error " & ex.Message)
                    End Try

                Next
            End Using
            Using CN As SqlClient.SqlConnection = frmserver.connect(False)
                For Each row As DataRow In Actived_Version.Tables(0).Select("state='False' and file_type='Function'", "version_id,file_id asc")
                    Try
                        If stop_install = True Then Exit For
                        file_name = row.Item("file_name").ToString
                        ' The lookup covers object types FN and TF. The drop-then-create order is
                        ' the same as for procedures.
                        Dim Drop_Query As String = String.Format("IF EXISTS (SELECT * FROM sys.objects WHERE type IN ('FN','TF') AND name = '{0}') DROP FUNCTION {1}", file_name, file_name)
                        Using CMD As New SqlCommand(Drop_Query, CN)
                            CMD.CommandType = CommandType.Text
                            CMD.ExecuteNonQuery()
                        End Using
                        Using CMD As New SqlCommand(row.Item("file_data").ToString, CN)
                            CMD.CommandType = CommandType.Text
                            CMD.ExecuteNonQuery()
                        End Using

                        row("state") = True
                        Actived_Version.AcceptChanges()
                        ProgressBar1.Value += 1
                        Application.DoEvents()
                    Catch ex As Exception
                        RichTextBox1.AppendText(vbNewLine & file_name & "   error " & ex.Message)
                    End Try

                Next
            End Using
            Using CN As SqlClient.SqlConnection = frmserver.connect(False)
                For Each row As DataRow In Actived_Version.Tables(0).Select("state='False' and file_type='TRIGGER'", "version_id,file_id asc")
                    Try
                        If stop_install = True Then Exit For
                        file_name = row.Item("file_name").ToString
                        Dim Drop_Query As String = String.Format("IF EXISTS (SELECT * FROM sys.objects WHERE type = 'TR' AND name = '{0}') DROP TRIGGER {1}", file_name, file_name)
                        Using CMD As New SqlCommand(Drop_Query, CN)
                            CMD.CommandType = CommandType.Text
                            CMD.ExecuteNonQuery()
                        End Using
                        Using CMD As New SqlCommand(row.Item("file_data").ToString, CN)
                            CMD.CommandType = CommandType.Text
                            CMD.ExecuteNonQuery()
                        End Using

                        row("state") = True
                        Actived_Version.AcceptChanges()
                        ProgressBar1.Value += 1
                        Application.DoEvents()
                    Catch ex As Exception
                        RichTextBox1.AppendText(vbNewLine & file_name & "   error " & ex.Message)
                    End Try

                Next
            End Using
            ' These updates assume the scripts created an hr_emp_login_data row with emp_id 1 and
            ' a sys_company_master row with id 1. Values from the company form are passed as
            ' parameters.
            Try
                Application.DoEvents()
                RichTextBox1.AppendText(vbNewLine & "Creating System Parameters ..")
                Using CN As SqlClient.SqlConnection = frmserver.connect(False)
                    Using CMD As New SqlCommand("UPDATE hr_emp_login_data SET login_id = @login_id, password = @password WHERE emp_id = 1", CN)
                        CMD.Parameters.AddWithValue("@login_id", frmcompany.txt_id.Text)
                        CMD.Parameters.AddWithValue("@password", frmcompany.txt_password.Text)
                        CMD.ExecuteNonQuery()
                    End Using
                    ' The open connection is passed on, so cancel_setup closes it before it drops
                    ' the database.
                    If stop_install = True Then
                        cancel_setup(CN)
                        Exit Sub
                    End If
                    Dim cmdtext As String = "UPDATE sys_company_master" _
                           & " SET company_master_en_name = @en_name," _
                           & " company_master_ar_name = @ar_name," _
                           & " register = @reg" _
                           & " WHERE company_master_id = @id"
                    Using CMD As New SqlCommand(cmdtext, CN)
                        CMD.Parameters.AddWithValue("@id", 1)
                        CMD.Parameters.AddWithValue("@en_name", frmcompany.txt_company_name.Text)
                        ' The one company name field fills both the English and the Arabic name,
                        ' and register is left empty.
                        CMD.Parameters.AddWithValue("@ar_name", frmcompany.txt_company_name.Text)
                        CMD.Parameters.AddWithValue("@reg", "")
                        CMD.ExecuteNonQuery()
                    End Using
                    If stop_install = True Then
                        cancel_setup(CN)
                        Exit Sub
                    End If
                End Using

                ProgressBar1.Value = 0
                ' Any row of the six handled types still marked False means a script failed. The
                ' log then says so, Next stays disabled, and only Cancel is available, which drops
                ' the database.
                If Actived_Version.Tables(0).Select("state='False' and file_type in ('Tables','Query','View','StoredProcedure','Function','TRIGGER')").Length > 0 Then
                    RichTextBox1.AppendText(vbNewLine & "Database Created With Errors ...")
                    btn_cancel.Enabled = True
                    Exit Sub
                End If
                RichTextBox1.AppendText(vbNewLine & "Database Created Successfully ...")
                btn_next.Enabled = True
                btn_cancel.Enabled = True

                ' A saved connection is recorded only after every script ran, using the server,
                ' database and credentials chosen on the server form.
                frm_conn.Add_New_Connection("Northwind Suite", frmserver.cmbServer.Text, frmserver.ComboBox2.Text, frmserver.txt_user_id.Text, frmserver.txt_password.Text, Application.ProductVersion, "REST", frmcreatefiles.TextBox1.Text, True)
            Catch ex As Exception
                ' A failure while writing the parameters cancels the whole install and drops the
                ' database.
                stop_install = True
                cancel_setup(Nothing)
                MsgBox(ex.Message)
            End Try
        Catch ex As Exception

            ' Errors outside the inner handlers, such as reading the embedded resource, show a
            ' message only.
            MsgBox(ex.Message)
        End Try
    End Sub

    Public Sub restore_database_file()

    End Sub
    ''' <summary>
    ''' The order matters: the passed connection is closed and the pools are cleared before the
    ''' drop, because SQL Server refuses to drop a database that still has open connections.
    ''' Disposing the form comes last.
    ''' </summary>
    Public Sub cancel_setup(cn As SqlClient.SqlConnection)
        RichTextBox1.AppendText(vbNewLine & "Process Canceled Created  ...")
        If Not IsNothing(cn) Then
            cn.Close()
            cn.Dispose()
        End If
        SqlClient.SqlConnection.ClearAllPools()
        drop_database()
        GC.Collect()
        Dispose()
    End Sub
    ''' <summary>
    ''' Prepares a bundled script to run as one batch. A USE line is dropped, as the connection
    ''' already targets the selected database, so a CREATE after it still starts the batch. A GO
    ''' at the start of a line becomes a line break, because GO is a batch separator and not T-SQL.
    ''' The SET option lines are removed. For example, "CREATE TABLE t (a int)" &amp; vbLf &amp;
    ''' "GO" becomes "CREATE TABLE t (a int)" &amp; vbCrLf.
    ''' </summary>
    Public Function Filter_Query(i As String) As String
        i = i.Replace("USE [ait2]", vbCrLf)
        i = i.Replace("USE [ait_erp]", vbCrLf)
        ' Only a GO right after a line feed, or after a line feed and one space, is replaced.
        ' Lines ending in vbCrLf also match, since they end with vbLf.
        i = i.Replace(vbLf & "GO", vbCrLf)
        i = i.Replace(vbLf & " GO", vbCrLf)
        i = i.Replace("SET ANSI_NULLS ON", "")
        i = i.Replace("SET QUOTED_IDENTIFIER ON", "")
        i = i.Replace("SET QUOTED_IDENTIFIER OFF", "")
        i = i.Replace("SET ANSI_NULLS OFF", "")
        Return i

    End Function

    Enum SQLTypes
        StoredProcedure
        View
        Tables
        Query
    End Enum

    ''' <summary>
    ''' Raises the stop flag so that a Run still looping stops at its next check. The database is
    ''' then dropped and the server form is shown again.
    ''' </summary>
    Private Sub btn_cancel_Click(sender As Object, e As EventArgs) Handles btn_cancel.Click
        stop_install = True
        cancel_setup(Nothing)
        frmserver.Show()
    End Sub

    ''' <summary>
    ''' Setting DialogResult to OK makes the closing handler treat this close as a normal finish
    ''' rather than a cancel.
    ''' </summary>
    Private Sub btn_next_Click(sender As Object, e As EventArgs) Handles btn_next.Click
        frmcreatefiles.Show()
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' Run starts only once the form is visible, so its log and progress bar are on screen while
    ''' the scripts execute.
    ''' </summary>
    Private Sub frm_apply_wizard_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Run()
    End Sub
End Class
