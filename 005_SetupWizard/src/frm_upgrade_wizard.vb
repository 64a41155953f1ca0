' Upgrades an existing SQL Server database from scripts stored as an XML DataSet in the assembly's
' embedded resources. When the form is shown, Run reads the resource and records the newest
' version. It then builds a working copy of the script rows at or above Old_Version, cleans their
' names and text, and runs them on one connection, grouped by file type in a fixed order. Each
' type has a handler that skips or drops the existing object before creating it, and row errors
' are logged without stopping the loop. The shared stop_install flag, set by closing, cancelling
' or a failure, halts further work before the final snapshot-isolation settings are applied.
Imports System.Reflection
Imports System.IO
Imports System.Data.SqlClient
Imports System.ServiceProcess


Public Class frm_upgrade_wizard
    ''' <summary>
    ''' Set when the form closes without OK, when cancel is clicked, or when Run fails; checked
    ''' before each script row and before the settings step.
    ''' </summary>
    Dim stop_install As Boolean = False
    ''' <summary>
    ''' Lower bound for the version filter in PrepareQueryData; it must be set before the form is
    ''' shown, because Run starts from the Shown event.
    ''' </summary>
    Public Old_Version As String
    Private Sub frm_welcome_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Any close other than the one btn_next makes by setting OK counts as a cancel, so a
        ' running loop stops at its next row.
        If (Me.DialogResult <> Windows.Forms.DialogResult.OK) Then
            stop_install = True
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If
    End Sub
    ''' <summary>
    ''' Case-sensitive replacements leave the bare name that sys.objects and INFORMATION_SCHEMA
    ''' compare against, e.g. "dbo_Orders_View" and "dbo.Orders" both become "Orders".
    ''' </summary>
    Function Get_Name(ByVal vl As String) As String
        vl = vl.Replace("dbo_", "")
        vl = vl.Replace("_View", "")
        vl = vl.Replace("_StoredProcedure", "")
        vl = vl.Replace("_Table", "")
        vl = vl.Replace("_Function", "")
        vl = vl.Replace("_TRIGGER", "")
        vl = vl.Replace("dbo.", "")
        vl = vl.Replace("[", "")
        vl = vl.Replace("]", "")

        Return vl
    End Function
    Sub Run()
        Try
            Dim dst_database As DataSet = New DataSet
            ' Table 0 holds the script rows (file_name, file_data, file_type, version_id) and
            ' table 1 the version list.
            dst_database.ReadXml(Me.[GetType]().Assembly.GetManifestResourceStream("Setup_Wizard.grapesdata.xml"), System.Data.XmlReadMode.Auto)
            ' Sorting descending puts the newest version first, and its first column is handed to
            ' frmcreatefiles.
            Dim Version_Rows() As DataRow = dst_database.Tables(1).Select("", "version_id desc")
            If Version_Rows.Length > 0 Then frmcreatefiles.Application_Version = Version_Rows(0).Item(0)

            btn_cancel.Enabled = True

            RichTextBox1.AppendText("Please Wait ... Updating Database Now" & Environment.NewLine)
            ' The work runs on the UI thread, so DoEvents is what lets the text box repaint.
            Application.DoEvents()

            Dim dst_query As DataSet = PrepareQueryData(dst_database)

            Dim total_procedures As Integer = dst_query.Tables(0).Select("state = 'False'").Length
            ' Counts pending rows across all types; the range is kept at least 1 when nothing
            ' matches.
            Me.ProgressBar1.Maximum = If(total_procedures > 0, total_procedures, 1)
            ProgressBar1.Value = 0

            ' One connection serves every script, so a USE run by RunLeadingUse stays in effect
            ' for the CREATE sent next.
            Using cn = frmupgradeprocess.connect()
                ' Process each file type in order
                For Each fileType In {"Tables", "Query", "View", "StoredProcedure", "Function", "TRIGGER"}
                    ' Tables run first so that later views, procedures, functions and triggers can
                    ' reference them.
                    ProcessFileTypeWithProgress(fileType, dst_query, cn)
                Next
                ' A cancel skips the settings step, but scripts already run stay applied.
                If stop_install Then Return

                UpdateDatabaseSettings(cn)
            End Using

            RichTextBox1.AppendText(Environment.NewLine & "Successfully Updated Database...")
            btn_next.Enabled = True
            btn_cancel.Enabled = True

        Catch ex As Exception
            ' No failure message is added after a cancel, since cancel_setup has already disposed
            ' the form.
            If Not stop_install Then RichTextBox1.AppendText(Environment.NewLine & "Database update failed: " & ex.Message)
            stop_install = True
            Return
        Finally
            ' A failure or cancel leaves stop_install true, so Next stays disabled; on success it
            ' is already enabled above.
            If Not stop_install Then btn_next.Enabled = True
        End Try
    End Sub

    Private Sub ProcessFileTypeWithProgress(fileType As String, dst_query As DataSet, cn As SqlConnection)
        ' Selects only this type's rows that are still pending, using the Boolean state column
        ' added in PrepareQueryData.
        For Each row In dst_query.Tables(0).Select($"state = 'False' AND file_type = '{fileType}'")
            If stop_install Then Exit For

            Dim objname As String = row("file_name").ToString()

            Try
                Select Case fileType
                    Case "Tables"
                        ProcessTables(row, cn, objname)
                    Case "Query"
                        ProcessQuery(row, cn, objname)
                    Case "View"
                        ProcessView(row, cn, objname)
                    Case "StoredProcedure"
                        ProcessStoredProcedure(row, cn, objname)
                    Case "Function"
                        ProcessFunction(row, cn, objname)
                    Case "TRIGGER"
                        ProcessTrigger(row, cn, objname)
                End Select

                ' Mark row as processed
                row("state") = True
                ' The rows were selected before the loop began, so committing the change here does
                ' not alter the set being walked.
                dst_query.AcceptChanges()
                ProgressBar1.Value += 1
                Application.DoEvents()

            Catch ex As Exception
                ' A failed row keeps state False and does not advance the bar, and the loop goes
                ' on to the next row.
                HandleProcessError(fileType, objname, ex)
            End Try
        Next
    End Sub

    Private Function PrepareQueryData(dst_database As DataSet) As DataSet
        ' Copy keeps every table's schema and data; table 0 is emptied and refilled with only the
        ' rows to apply.
        Dim dst_query As DataSet = dst_database.Copy()
        dst_query.Tables(0).Clear()

        ' Rows at Old_Version itself are included, not just newer ones.
        For Each row In dst_database.Tables(0).Select("version_id >= '" & Old_Version & "'")
            dst_query.Tables(0).ImportRow(row)
        Next
        dst_query.AcceptChanges()

        ' Add state column and process file names/data
        dst_query.Tables(0).Columns.Add("state", GetType(Boolean))

        ' Every row starts pending, and its name and script text are cleaned once here so the
        ' handlers use them as they are.
        For Each row As DataRow In dst_query.Tables(0).Rows
            row("state") = False
            row("file_name") = Get_Name(row("file_name").ToString())
            row("file_data") = Filter_Query(row("file_data").ToString())
        Next

        dst_query.AcceptChanges()
        Return dst_query
    End Function

    Private Sub ProcessTables(row As DataRow, cn As SqlConnection, tableName As String)
        ' Special handling for tables - check existence first
        Using checkCmd As New SqlCommand("IF EXISTS (SELECT 1 FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = @name) SELECT 1 ELSE SELECT 0", cn)
            checkCmd.Parameters.AddWithValue("@name", tableName)
            ' An existing table is left untouched, yet it still counts as processed and advances
            ' the bar.
            If CInt(checkCmd.ExecuteScalar()) = 1 Then
                Return ' Skip existing tables
            End If
        End Using

        Using cmd As New SqlCommand(row("file_data").ToString(), cn)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Private Sub ProcessQuery(row As DataRow, cn As SqlConnection, objname As String)
        ' Statements are separated by "#", and blank pieces are skipped, e.g. "A#B#" runs A, then
        ' B.
        For Each qr In row("file_data").ToString().Split("#")
            If Not String.IsNullOrWhiteSpace(qr) Then
                Using cmd As New SqlCommand(qr, cn)
                    cmd.ExecuteNonQuery()
                End Using
            End If
        Next
    End Sub

    Private Sub ProcessView(row As DataRow, cn As SqlConnection, objname As String)
        ' Drop view if exists
        Using delCmd As New SqlCommand($"DROP VIEW IF EXISTS [{row("file_name")}];", cn)
            delCmd.ExecuteNonQuery()
        End Using

        ' CREATE VIEW must begin its own batch, so a leading USE is sent first as a separate
        ' command.
        Using cmd As New SqlCommand(RunLeadingUse(cn, row("file_data").ToString()), cn)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Private Sub ProcessStoredProcedure(row As DataRow, cn As SqlConnection, objname As String)
        ' Drop procedure if exists
        Using delCmd As New SqlCommand($"IF EXISTS (SELECT * FROM sys.objects WHERE type = 'P' AND name = @name) DROP PROCEDURE [{row("file_name")}];", cn)
            delCmd.Parameters.AddWithValue("@name", row("file_name").ToString())
            delCmd.ExecuteNonQuery()
        End Using

        Using cmd As New SqlCommand(RunLeadingUse(cn, row("file_data").ToString()), cn)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Private Sub ProcessFunction(row As DataRow, cn As SqlConnection, objname As String)
        ' Drop function if exists
        Using delCmd As New SqlCommand($"IF EXISTS (SELECT * FROM sys.objects WHERE type IN ('TF', 'FN', 'IF') AND name = @name) DROP FUNCTION [{row("file_name")}];", cn)
            delCmd.Parameters.AddWithValue("@name", row("file_name").ToString())
            delCmd.ExecuteNonQuery()
        End Using

        Using cmd As New SqlCommand(RunLeadingUse(cn, row("file_data").ToString()), cn)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Private Sub ProcessTrigger(row As DataRow, cn As SqlConnection, objname As String)
        ' Drop trigger if exists
        Using delCmd As New SqlCommand($"IF EXISTS (SELECT * FROM sys.objects WHERE type = 'TR' AND name = @name) DROP TRIGGER [{row("file_name")}];", cn)
            delCmd.Parameters.AddWithValue("@name", row("file_name").ToString())
            delCmd.ExecuteNonQuery()
        End Using

        Using cmd As New SqlCommand(RunLeadingUse(cn, row("file_data").ToString()), cn)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Runs only the text before the first line feed, and only when the trimmed script starts with
    ''' "USE ". E.g. "USE [db]\r\nCREATE VIEW v..." runs "USE [db]\r" and returns "CREATE VIEW
    ''' v...". A script with no line feed is returned unchanged.
    ''' </summary>
    Private Function RunLeadingUse(cn As SqlConnection, sql As String) As String
        ' A leading USE statement runs as its own batch, so the CREATE that follows starts the next one.
        Dim body As String = sql.TrimStart()
        Dim eol As Integer = body.IndexOf(vbLf)
        If Not body.StartsWith("USE ", StringComparison.OrdinalIgnoreCase) OrElse eol < 0 Then Return sql
        Using useCmd As New SqlCommand(body.Substring(0, eol), cn)
            useCmd.ExecuteNonQuery()
        End Using
        Return body.Substring(eol + 1)
    End Function

    Private Sub UpdateDatabaseSettings(cn As SqlConnection)
        ' Doubling "]" keeps a name that contains a bracket inside the bracketed identifier.
        Dim db_name As String = "[" & frmupgradeprocess.ComboBox2.Text.Replace("]", "]]") & "]"
        ' Switching to master first means this connection is not using the target database while
        ' the options are changed.
        Using cmd As New SqlCommand($"USE master; ALTER DATABASE {db_name} SET READ_COMMITTED_SNAPSHOT ON; ALTER DATABASE {db_name} SET ALLOW_SNAPSHOT_ISOLATION ON;", cn)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Private Sub HandleProcessError(fileType As String, objname As String, ex As Exception)
        Dim msg As String = $"{fileType} - {objname} - {ex.Message}"
        RichTextBox1.AppendText(Environment.NewLine & msg)

        ' Handle common upgrade-related issues
        If ex.Message.Contains("There is already an object named") Then
            RichTextBox1.AppendText(Environment.NewLine & "Skipping duplicate object: " & objname)
        Else
            RichTextBox1.AppendText(Environment.NewLine & "Error encountered: " & msg)
        End If
    End Sub

    Sub restore_database_file()

    End Sub


    Sub cancel_setup(ByVal cn As SqlConnection)
        RichTextBox1.AppendText(vbNewLine + "Process Canceled Created  ...")

        ' The cancel button passes Nothing, so then only the message, GC.Collect and Dispose run.
        If Not IsNothing(cn) Then
            SqlConnection.ClearAllPools()
            cn.Close()
            cn.Dispose()
        End If

        GC.Collect()
        Me.Dispose()
    End Sub

    Public Function Filter_Query(ByVal i As String) As String

        ' Both fixed USE targets become the chosen database. The added newline lets RunLeadingUse
        ' split the USE off, and GO lines become plain line breaks because SqlCommand does not
        ' accept GO.
        i = i.Replace("USE [ait2]", "USE [" & Replace(frmserver.Selected_Database, "]", "]]") & "]" & vbNewLine)
        i = i.Replace("USE [ait_erp]", "USE [" & Replace(frmserver.Selected_Database, "]", "]]") & "]" & vbNewLine)
        i = i.Replace(vbLf & "GO", vbNewLine)
        i = i.Replace(vbLf & " GO", vbNewLine)
        ' The SET ANSI_NULLS and QUOTED_IDENTIFIER lines are removed, so scripts run under the
        ' connection's current settings.
        i = i.Replace("SET ANSI_NULLS ON", "")
        i = i.Replace("SET QUOTED_IDENTIFIER ON", "")
        i = i.Replace("SET QUOTED_IDENTIFIER OFF", "")
        i = i.Replace("SET ANSI_NULLS OFF", "")


        Return i
    End Function


    Public Enum SQLTypes
        StoredProcedure = 0
        View = 1
        Tables = 2
        Query = 3
    End Enum

    ''' <summary>
    ''' The first line containing "CREATE " decides the type: procedure is checked before view, then
    ''' table. If nothing matches, the default value 0 is returned, e.g. "CREATE TABLE x" gives
    ''' Tables.
    ''' </summary>
    Public Function Get_Types(ByVal vl As String) As SQLTypes

        Dim out_type As SQLTypes

        Dim lines() As String = vl.Split(vbCrLf)

        For Each itm As String In lines
            If itm.Contains("CREATE ") Then
                itm = itm.ToLower
                If itm.Contains("Procedure".ToLower) Then
                    out_type = SQLTypes.StoredProcedure
                    Exit For
                ElseIf itm.Contains("View".ToLower) Then
                    out_type = SQLTypes.View
                    Exit For
                ElseIf itm.Contains("Table".ToLower) Then
                    out_type = SQLTypes.Tables
                    Exit For

                End If

            End If
        Next

        Return out_type
    End Function

    Private Sub btn_cancel_Click(sender As Object, e As EventArgs) Handles btn_cancel.Click
        ' The flag is set before disposing so that a running loop exits at its next check.
        stop_install = True
        cancel_setup(Nothing)
        frmupgrade.Show()


    End Sub

    Private Sub btn_next_Click(sender As Object, e As EventArgs) Handles btn_next.Click
        ' Is_Upgrade must be set before Show so frmcreatefiles runs in upgrade mode.
        frmcreatefiles.Is_Upgrade = True
        frmcreatefiles.Show()
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub frm_apply_wizard_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Starting from Shown lets the form appear before the long database work starts.
        Run()
    End Sub

    Private Sub frm_upgrade_wizard_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
