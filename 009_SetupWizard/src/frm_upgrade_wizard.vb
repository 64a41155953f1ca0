' Upgrades a SQL Server database by running scripts stored in an XML resource embedded in the
' assembly, and reports progress in a rich text box and a progress bar. When the form is shown,
' Run loads the resource into a DataSet and copies its first table. It adds a state column set to
' False, and cleans each row's name with Get_Name and its script with Filter_Query. It then runs
' the rows over one shared connection in a fixed order: tables, queries, views, stored procedures,
' functions, triggers. The stop_install flag is set by the cancel button or by closing the form
' without an OK result; the script loops check it, and cancel_setup then ends the run.
Imports System.Data.SqlClient

Partial Public Class frm_upgrade_wizard
    ''' <summary>
    ''' Each script loop checks this flag, and Run ends through cancel_setup when it is True instead
    ''' of reporting success.
    ''' </summary>
    Dim stop_install As Boolean = False

    ''' <summary>
    ''' Get_Types returns these categories, but Run selects rows by matching file_type strings,
    ''' including Function and TRIGGER, which have no member here.
    ''' </summary>
    Enum SQLTypes
        StoredProcedure
        View
        Tables
        Query
    End Enum
    Public Old_Version As String

    ''' <summary>
    ''' Any close that did not set an OK result, including the window's close box, stops the install
    ''' and reports Cancel. A close after btn_next has set OK leaves the flag alone.
    ''' </summary>
    Private Sub frm_welcome_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Me.DialogResult <> Windows.Forms.DialogResult.OK Then
            stop_install = True
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If

    End Sub
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' The replacements are ordinal and case-sensitive, and each removes every occurrence, not just
    ''' a prefix or suffix. The result can then match sys.objects.name in the drop checks. For
    ''' example, "dbo.Orders_View" loses "_View" and then "dbo.", which leaves "Orders".
    ''' </summary>
    Public Function Get_Name(ByVal vl As String) As String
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
    ''' <summary>
    ''' Each phase picks only rows whose state is still False, so a row finished in an earlier phase
    ''' is not run again. Rows whose file_type matches none of the six phases are never run, but
    ''' they still count toward the progress maximum.
    ''' </summary>
    Public Sub Run()
        Dim ds As New DataSet
        ' The first table of the resource is expected to hold the file_id, file_name, file_type
        ' and file_data columns read below.
        ds.ReadXml(Me.GetType.Assembly.GetManifestResourceStream("Setup_Wizard.grapesdata.xml"), XmlReadMode.Auto)
        ' Cancel stays disabled while scripts run. The DoEvents calls keep the form repainting,
        ' and they also let FormClosing run and set stop_install mid-run.
        btn_cancel.Enabled = False
        RichTextBox1.AppendText("Please Wait ... Updating Database Now")
        Application.DoEvents()
        ProgressBar1.Maximum = 0
        Application.DoEvents()

        Dim dt_c As New DataSet
        ' Copy brings both schema and rows, so the rows are cleared and then imported back before
        ' AcceptChanges marks them Unchanged.
        dt_c = ds.Copy
        dt_c.Tables(0).Clear()
        'fill the dt with a copy of the columns but not the rows
        For Each dr As DataRow In ds.Tables(0).Select("")
            dt_c.Tables(0).ImportRow(dr)  'The ImportRow function is so you can import datarows into an empty datatable.
        Next
        dt_c.AcceptChanges()
        ' The state column exists only in dt_c, and the phase filters compare it with 'False'.
        dt_c.Tables(0).Columns.Add("state", GetType(Boolean))
        For Each row As DataRow In dt_c.Tables(0).Rows
            ' The string "False" is converted to Boolean False by the column type.
            row("state") = "False"
            row("file_name") = Get_Name(row("file_name"))
            ' Names and scripts are cleaned once here, so every phase and the drop checks work
            ' with the cleaned values.
            row("file_data") = Filter_Query(row("file_data"))

        Next
        dt_c.AcceptChanges()

        ' Tables, views, procedures, functions and triggers add one step only on success, while
        ' queries add one step per row either way. A run with failures can therefore finish below
        ' the maximum.
        ProgressBar1.Maximum = dt_c.Tables(0).Rows.Count
        ProgressBar1.Value = 0
        Dim cn As SqlConnection = frmupgradeprocess.connect()
        ' A cancel during the earlier DoEvents calls is honoured before any script runs.
        If stop_install Then
            cancel_setup(cn)
            Exit Sub
        End If
        Application.DoEvents()

        Dim comd As SqlCommand
        Dim file_name As String = ""
Fill_tables:
        Dim err_msg As Integer
        ' Select returns an array snapshot sorted by file_id, so setting state inside the loop
        ' does not disturb the iteration.
        For Each dr As DataRow In dt_c.Tables(0).Select("state='False' and file_type='Tables'", "file_id asc")
            Try
                ' If several rows share a name, temp(0) is the first match, possibly a row of
                ' another type. That row is run and marked, while dr itself stays False.
                Dim temp() As DataRow = dt_c.Tables(0).Select("file_name='" & dr("file_name") & "'")
                If temp.Length > 0 Then
                    If stop_install Then Exit For
                    file_name = temp(0).Item("file_name")
                    ' Table scripts run without a prior drop. An existing table makes CREATE fail
                    ' with "There is already an object named", which is not logged and leaves
                    ' state False.
                    comd = New SqlCommand(temp(0).Item("file_data"), cn)
                    comd.CommandType = CommandType.Text
                    comd.ExecuteNonQuery()
                    comd.Dispose()
                    temp(0).Item("state") = True
                    dt_c.AcceptChanges()
                    err_msg = 2
                    ProgressBar1.Value += 1
                    Application.DoEvents()
                End If
            Catch ex As Exception
                ' Only the already-exists message is hidden; every other error is logged with the
                ' object name.
                If ex.Message.Contains("There is already an object named ") = False Then

                    RichTextBox1.AppendText(vbNewLine & file_name & "-" & ex.Message)
                End If
            End Try
        Next
Fill_query:
        ' A query row's script is split on "#" into separate batches. For example, "A#B#" gives
        ' "A", "B" and an empty piece, and the empty piece is skipped by the length check.
        For Each dr As DataRow In dt_c.Tables(0).Select("state='False' and file_type='Query'", "file_id asc")
            Dim query() As String = dr.Item("file_data").ToString.Split("#")
            If query.Length > 0 Then
                For Each itm In query
                    Try
                        If stop_install Then Exit For
                        file_name = dr.Item("file_name")
                        If (mycon.IsNull(itm, "")).ToString.Length > 0 Then

                            comd = New SqlCommand(itm, cn)
                            comd.CommandType = CommandType.Text
                            ' Each piece receives @database from the text of frmserver.ComboBox2,
                            ' and pieces that do not refer to it ignore it.
                            comd.Parameters.Add("@database", frmserver.ComboBox2.Text)
                            comd.ExecuteNonQuery()

                            ' The row is marked done as soon as any one piece succeeds, even if
                            ' another piece fails.
                            dr.Item("state") = True
                            dt_c.AcceptChanges()
                            comd.Dispose()

                        End If
                        err_msg = 3
                        Application.DoEvents()
                    Catch ex As Exception
                        If ex.Message.Contains("There is already an object named ") = False Then

                            RichTextBox1.AppendText(vbNewLine & file_name & "-" & ex.Message)
                        End If
                    End Try
                Next
            End If
            ' Query progress advances once per row, whether or not its pieces succeeded.
            ProgressBar1.Value += 1
        Next
Fill_Views:
        ' The drop check compares file_name with sys.objects.name, so it depends on Get_Name
        ' having removed the schema and brackets.
        For Each dr As DataRow In dt_c.Tables(0).Select("state='False' and file_type='View'", "file_id asc")
            Try
                If stop_install Then Exit For
                file_name = dr.Item("file_name")
                ' The view is dropped first if it exists. If the drop throws, the create for
                ' that row is not reached and its state stays False.
                comd = New SqlCommand("IF EXISTS (SELECT * FROM sys.objects WHERE type = 'V' AND name = '" & file_name & "')  begin   drop view  " & file_name & "   end", cn)
                comd.CommandType = CommandType.Text
                comd.ExecuteNonQuery()


                comd = New SqlCommand(dr.Item("file_data"), cn)
                comd.CommandType = CommandType.Text
                comd.ExecuteNonQuery()
                comd.Dispose()
                ' The row is marked only after both the drop and the create succeed.
                dr.Item("state") = True
                dt_c.AcceptChanges()
                err_msg = 4
                ProgressBar1.Value += 1
                Application.DoEvents()
            Catch ex As Exception
                If ex.Message.Contains("There is already an object named ") = False Then
                    RichTextBox1.AppendText(vbNewLine & file_name & "-" & ex.Message)
                End If
            End Try
        Next
Fill_Procedure:
        ' Uses the same drop-then-create pattern as views, with type 'P'.
        For Each dr As DataRow In dt_c.Tables(0).Select("state='False' and file_type='StoredProcedure'", "file_id asc")
            Try
                If stop_install Then Exit For
                file_name = dr.Item("file_name")
                comd = New SqlCommand("IF EXISTS (SELECT * FROM sys.objects WHERE type = 'P' AND name = '" & file_name & "')  begin   drop procedure  " & file_name & "   end", cn)
                comd.CommandType = CommandType.Text
                comd.ExecuteNonQuery()

                comd = New SqlCommand(dr.Item("file_data"), cn)
                comd.CommandType = CommandType.Text
                comd.ExecuteNonQuery()
                comd.Dispose()
                dr.Item("state") = True
                dt_c.AcceptChanges()
                ProgressBar1.Value += 1
                Application.DoEvents()
            Catch ex As Exception

                ' If the drop was refused, the create is still attempted here. In this loop every
                ' other message except "already an object named" reaches the log.
                If ex.Message.Contains("Cannot drop the procedure") Then
                    ' The create is retried on its own here. If it fails, the error is always
                    ' logged, even an already-exists message.
                    Try
                        comd = New SqlCommand(dr.Item("file_data"), cn)
                        comd.CommandType = CommandType.Text
                        comd.ExecuteNonQuery()
                        comd.Dispose()
                        dr.Item("state") = True
                        dt_c.AcceptChanges()
                        ProgressBar1.Value += 1
                        Application.DoEvents()
                    Catch ex2 As Exception
                        RichTextBox1.AppendText(vbNewLine & file_name & "-" & ex2.Message)
                    End Try
                ElseIf ex.Message.Contains("There is already an object named ") = False Then

                    RichTextBox1.AppendText(vbNewLine & file_name & "-" & ex.Message)
                End If

            End Try
        Next
Fill_function:
        ' Uses the same pattern as procedures, retrying the create when the drop is refused.
        For Each dr As DataRow In dt_c.Tables(0).Select("state='False' and file_type='Function'", "file_id asc")
            Try
                If stop_install Then Exit For
                file_name = dr.Item("file_name")
                ' Only types TF, FN and IF are checked, so another kind of function with this name is
                ' not dropped first.
                comd = New SqlCommand("IF EXISTS (SELECT * FROM sys.objects WHERE type in('TF','FN','IF') AND name = '" & file_name & "')  begin   drop Function  " & file_name & "   end", cn)
                comd.CommandType = CommandType.Text
                comd.ExecuteNonQuery()

                comd = New SqlCommand(dr.Item("file_data"), cn)
                comd.CommandType = CommandType.Text
                comd.ExecuteNonQuery()
                comd.Dispose()
                dr.Item("state") = True
                dt_c.AcceptChanges()
                ProgressBar1.Value += 1
                Application.DoEvents()
            Catch ex As Exception

                If ex.Message.Contains("Cannot drop the function") Then
                    Try
                        comd = New SqlCommand(dr.Item("file_data"), cn)
                        comd.CommandType = CommandType.Text
                        comd.ExecuteNonQuery()
                        comd.Dispose()
                        dr.Item("state") = True
                        dt_c.AcceptChanges()
                        ProgressBar1.Value += 1
                        Application.DoEvents()
                    Catch ex2 As Exception
                        RichTextBox1.AppendText(vbNewLine & file_name & "-" & ex2.Message)
                    End Try
                ElseIf ex.Message.Contains("There is already an object named ") = False Then

                    RichTextBox1.AppendText(vbNewLine & file_name & "-" & ex.Message)
                End If

            End Try
        Next
Fill_TRIGGER:
        ' Triggers use type 'TR'. The catch below matches the broader "Cannot drop the ", which
        ' covers whatever object kind the message names.
        For Each dr As DataRow In dt_c.Tables(0).Select("state='False' and file_type='TRIGGER'", "file_id asc")
            Try
                If stop_install Then Exit For
                file_name = dr.Item("file_name")
                comd = New SqlCommand("IF EXISTS (SELECT * FROM sys.objects WHERE type = 'TR' AND name = '" & file_name & "')  begin   drop TRIGGER  " & file_name & "   end", cn)
                comd.CommandType = CommandType.Text
                comd.ExecuteNonQuery()

                comd = New SqlCommand(dr.Item("file_data"), cn)
                comd.CommandType = CommandType.Text
                comd.ExecuteNonQuery()
                comd.Dispose()
                dr.Item("state") = True
                dt_c.AcceptChanges()
                ProgressBar1.Value += 1
                Application.DoEvents()
            Catch ex As Exception
                If ex.Message.Contains("Cannot drop the ") Then
                    Try
                        comd = New SqlCommand(dr.Item("file_data"), cn)
                        comd.CommandType = CommandType.Text
                        comd.ExecuteNonQuery()
                        comd.Dispose()

                        dr.Item("state") = True
                        dt_c.AcceptChanges()
                        ProgressBar1.Value += 1
                        Application.DoEvents()
                    Catch ex2 As Exception
                        RichTextBox1.AppendText(vbNewLine & file_name & "-" & ex2.Message)
                    End Try
                ElseIf ex.Message.Contains("There is already an object named ") = False Then

                    RichTextBox1.AppendText(vbNewLine & file_name & "-" & ex.Message)
                End If

            End Try
        Next
        ' The connection is closed before the cancel check, so cancel_setup closes and disposes an
        ' already closed connection.
        cn.Close()
        cn.Dispose()
        ' comd holds only the last command created.
        If IsNothing(comd) = False Then
            comd.Dispose()
        End If


        ' A stop during the phases skips the success message, the Next button and the connection
        ' update.
        If stop_install Then
            cancel_setup(cn)
            Exit Sub
        End If
        ProgressBar1.Value = 0
        RichTextBox1.AppendText(vbNewLine & "Successfully Updated Database ...")
        ' Next is enabled after any finished run, even when some scripts logged errors.
        btn_next.Enabled = True
        btn_cancel.Enabled = True

        ' The stored connection is saved with the new application version. When mycon.IsNull finds
        ' app_path empty, it falls back to a fixed folder under Program Files.
        code.frm_conn.Update_Connection(mycon.con.Connectionname, mycon.con.servername,
                                        mycon.con.databasename, mycon.con.userid,
                                    mycon.con.password, code.frmcreatefiles.Application_Version, mycon.IsNull(mycon.con.app_path,
                                                                                                              IO.Path.Combine(My.Computer.FileSystem.SpecialDirectories.ProgramFiles, "SyvaVan\Grapes Solution")), "REST")
    End Sub
    Public Sub restore_database_file()

    End Sub
    ''' <summary>
    ''' The connection is optional; btn_cancel passes Nothing. The form disposes itself, which is
    ''' why each caller in Run exits right after this call.
    ''' </summary>
    Public Sub cancel_setup(cn As SqlConnection)
        RichTextBox1.AppendText(vbNewLine & "Process Canceled Created  ...")

        If Not IsNothing(cn) Then
            cn.Close()
            cn.Dispose()
        End If

        GC.Collect()
        Me.Dispose()
    End Sub


    ''' <summary>
    ''' GO is a client batch separator, not T-SQL, so it is replaced with a line break to let the
    ''' whole script run as one SqlCommand. Session SET lines are removed as well.
    ''' </summary>
    Function Filter_Query(ByVal i As String) As String

        ' Scripts may name either of two fixed databases. Their USE lines are removed, because the
        ' upgrade connection already targets the database being upgraded.
        i = i.Replace("USE [ait2]", vbNewLine)
        i = i.Replace("USE [ait_erp]", vbNewLine)

        ' A CRLF ending also matches, because it ends with LF. For example, "SELECT 1" & vbCrLf &
        ' "GO" keeps the CR and gains a new line in place of the GO.
        i = i.Replace(vbLf + "GO", vbNewLine)
        i = i.Replace(vbLf + " GO", vbNewLine)
        ' These removals are case-sensitive, so lowercase variants remain in the script.
        i = i.Replace("SET ANSI_NULLS ON", "")
        i = i.Replace("SET QUOTED_IDENTIFIER ON", "")
        i = i.Replace("SET QUOTED_IDENTIFIER OFF", "")
        i = i.Replace("SET ANSI_NULLS OFF", "")

        Return i
    End Function
    ''' <summary>
    ''' Only lines with an uppercase "CREATE " are checked. Each line is then lowercased and tested
    ''' for procedure, view and table in that order. For example, "CREATE VIEW TableList" returns
    ''' View, because view is tested before table. A CREATE line naming none of the three moves on
    ''' to the next line, and StoredProcedure is returned when nothing matches.
    ''' </summary>
    Function Get_Types(ByVal vl As String) As SQLTypes
        Dim lns() As String = vl.Split(vbCrLf)
        For Each ln In lns
            If ln.Contains("CREATE ") Then
                ln = ln.ToLower
                If ln.Contains("Procedure".ToLower) Then
                    Return SQLTypes.StoredProcedure
                ElseIf ln.Contains("View".ToLower) Then
                    Return SQLTypes.View
                ElseIf ln.Contains("Table".ToLower) Then
                    Return SQLTypes.Tables

                End If
            End If
        Next
        Return SQLTypes.StoredProcedure ' cant find type
    End Function


    ''' <summary>
    ''' This also runs after a successful run, since Cancel is enabled again at the end. The run's
    ''' connection is already closed by then, so Nothing is passed.
    ''' </summary>
    Private Sub btn_cancel_Click(sender As Object, e As EventArgs) Handles btn_cancel.Click

        stop_install = True
        cancel_setup(Nothing)
        code.frmupgrade.Show()

    End Sub

    ''' <summary>
    ''' Setting OK here stops FormClosing from flagging the install as stopped.
    ''' </summary>
    Private Sub btn_next_Click(sender As Object, e As EventArgs) Handles btn_next.Click
        code.frmcreatefiles.Is_Upgrade = True
        code.frmcreatefiles.Show()
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    ''' <summary>
    ''' Run starts from Shown, so the form is visible before the long synchronous work begins.
    ''' </summary>
    Private Sub frm_apply_wizard_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Run()
    End Sub
End Class
