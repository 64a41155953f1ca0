Imports System.Data.SqlClient
Public Class frm_member_master
    ''' <summary>
    ''' CheckType turns the point-system checkbox state into its caption text. Yes is backed by
    ''' True, which converts to -1 in VB, so CType of Checked = True lands on Yes and False lands on
    ''' No.
    ''' </summary>
    Enum CheckType
        Yes = True
        No = False
    End Enum
    ''' <summary>
    ''' Shared by the inner Try, Catch and Finally of update_member_master. Each call sets it to a
    ''' new transaction.
    ''' </summary>
    Dim myTrans As sqlTransaction
    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        Me.Close()
    End Sub
    Private Sub chk_point_system_CheckedChanged(sender As Object, e As EventArgs) Handles chk_point_system.CheckedChanged
        ' The checkbox caption shows "Yes" or "No" to match the checked state, using the enum
        ' member's name.
        chk_point_system.Text = CType(chk_point_system.Checked, CheckType).ToString()
    End Sub
    ''' <summary>
    ''' Puts the entry controls back to blank values, with "0" in the numeric boxes and the
    ''' discount. An empty member_ref usually matches no row, so the next update takes the insert
    ''' path.
    ''' </summary>
    Public Sub Clear()
        txt_member_ref.Text = ""
        txt_en_name.Text = ""
        txt_credit_limit.Text = 0
        txt_ar_name.Text = ""
        chk_point_system.Checked = False
        nm_discount.Value = 0.0
        txt_reservation_limit.Text = 0
    End Sub
    Private Sub btn_clear_record_Click(sender As Object, e As EventArgs) Handles btn_clear_record.Click
        Clear()
    End Sub
    ''' <summary>
    ''' Reads the whole table into a new DataSet table named "members" and binds the grid to it. It
    ''' runs when the form loads and after each successful save. On an error it shows the message
    ''' and leaves the grid's earlier binding in place.
    ''' </summary>
    Public Sub load_members()
        Try
            Dim sqlstr = "select * from sys_member_master;"
            Dim dad As SqlDataAdapter
            Dim sqlcmd As New SqlClient.SqlCommand(sqlstr, Connect)
            Dim dst_members As New DataSet
            dad = New SqlDataAdapter(sqlcmd)
            dad.Fill(dst_members, "members")
            DataGridView1.DataSource = dst_members
            DataGridView1.DataMember = "members"
            dad.Dispose()
            sqlcmd.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Saves the form as one SQL batch inside a transaction. If no row has the typed member_ref, it
    ''' inserts a new row under a generated ref. Otherwise it updates that row and stamps
    ''' modifiy_date.
    ''' </summary>
    Public Sub update_member_master()
        Try

            Dim myConnection As SqlConnection = Connect()
            Dim myCommand As SqlCommand = myConnection.CreateCommand
            myCommand.CommandType = CommandType.StoredProcedure
            ' The transaction starts before the command text is built. The command is joined to it
            ' below, because SqlClient refuses to run a command on a connection with a pending
            ' transaction unless the command carries that transaction.
            myTrans = myConnection.BeginTransaction()

            myCommand.Connection = myConnection
            myCommand.Transaction = myTrans

            Try
                Dim sqlstr As String
                sqlstr = sqlstr & "declare @counter int ;"
                sqlstr = sqlstr & "select @counter = (select count(*) from sys_member_master where member_ref=@member_ref);"
                sqlstr = sqlstr & "if @counter = 0 begin "
                ' The updlock and holdlock hints keep the locks until the transaction ends. A
                ' second batch running the same count waits instead of reading the same number.
                sqlstr = sqlstr & "declare @all int ; set @all = (select count(*) from sys_member_master with (updlock, holdlock));"
                sqlstr = sqlstr & "while exists (select 1 from sys_member_master with (updlock, holdlock) where member_ref = 'ML' + convert(varchar(50),@all+1)) set @all = @all + 1 ;"
                ' A new ref is 'ML' plus the current row count plus one, moved up past any ref already
                ' in use, so with 5 rows the new member usually becomes ML6; the typed ref is replaced.
                sqlstr = sqlstr & "set @member_ref = 'ML' + convert(varchar(50),@all+1) ;"
                sqlstr = sqlstr & "insert into sys_member_master (member_ref, member_en_name, member_ar_name, credit_limit, discount_perc, point_system, reservation_delay_time) values (@member_ref, @member_en_name, @member_ar_name, @credit_limit, @discount_perc, @point_system, @reservation_delay_time) ; "
                sqlstr = sqlstr & " end "
                ' @counter does not change between the two checks, so exactly one of the insert
                ' block and the update block runs.
                sqlstr = sqlstr & " if @counter > 0 begin "
                sqlstr = sqlstr & "update sys_member_master set     member_en_name=@member_en_name, member_ar_name=@member_ar_name, credit_limit=@credit_limit, discount_perc=@discount_perc, point_system=@point_system, reservation_delay_time =@reservation_delay_time,modifiy_date=(getdate())  where member_ref=@member_ref ; "
                sqlstr = sqlstr & " end  "

                ' Each value is sent with its .NET type. The credit and reservation boxes go as
                ' strings, and SQL Server converts them to the column types. Text that will not
                ' convert makes ExecuteNonQuery throw, and control goes to the Catch.
                myCommand.Parameters.Clear()
                myCommand.CommandText = sqlstr
                myCommand.CommandType = CommandType.Text
                myCommand.Parameters.Add("@member_ref", txt_member_ref.Text)
                myCommand.Parameters.Add("@member_en_name", txt_en_name.Text)
                myCommand.Parameters.Add("@member_ar_name", txt_ar_name.Text)
                myCommand.Parameters.Add("@credit_limit", txt_credit_limit.Text)
                myCommand.Parameters.Add("@discount_perc", nm_discount.Value)
                myCommand.Parameters.Add("@point_system", chk_point_system.Checked)
                myCommand.Parameters.Add("@reservation_delay_time", txt_reservation_limit.Text)
                myCommand.ExecuteNonQuery()
                ' The commit comes before load_members, so the refreshed grid shows the saved row.
                myTrans.Commit()
                myCommand.Dispose()
                myTrans.Dispose()
                load_members()
                MsgBox("item updated successfully")
            Catch ex As Exception

                ' A SqlException raised during this cleanup is only written to the console, and
                ' only when the transaction still has a connection.
                Try
                    myTrans.Dispose()
                    MsgBox(ex.Message)
                Catch exSql As SqlException


                    If myTrans.Connection IsNot Nothing Then
                        Console.WriteLine(("An exception of type " _
                                            & (exSql.GetType().ToString() + " was encountered while attempting to roll back the transaction.")))
                    End If
                End Try

                Console.WriteLine(("An exception of type " _
                                & (ex.GetType().ToString() + "was encountered while inserting the data.")))

                Console.WriteLine("Neither record was written to database.")
            Finally
                myTrans.Dispose()
            End Try
        Catch ex As Exception
            MsgBox(ex)
        End Try
    End Sub
    Private Sub btn_update_record_Click(sender As Object, e As EventArgs) Handles btn_update_record.Click
        update_member_master()
    End Sub

    Private Sub frm_member_master_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        load_members()
    End Sub

    ''' <summary>
    ''' Copies the current grid row into the entry controls. A following update then reuses that
    ''' member_ref and takes the update path.
    ''' </summary>
    Private Sub DataGridView1_DoubleClick(sender As Object, e As EventArgs) Handles DataGridView1.DoubleClick

        ' If any single assignment fails, for example a missing column or a value that will not
        ' convert, it is skipped and the remaining fields still load.
        On Error Resume Next
        If IsNothing(DataGridView1.CurrentRow) Then
            Return
        End If

        With DataGridView1.CurrentRow
            txt_member_ref.Text = .Cells("member_ref").Value

            txt_en_name.Text = IsNull(.Cells("member_en_name").Value, "")
            txt_ar_name.Text = IsNull(.Cells("member_ar_name").Value, "")
            txt_credit_limit.Text = IsNull(.Cells("credit_limit").Value, 0)
            txt_reservation_limit.Text = IsNull(.Cells("reservation_delay_time").Value, 0)
            nm_discount.Value = IsNull(.Cells("discount_perc").Value, 0)
            ' The cell value, or the fallback 0, is converted to Boolean, and 0 leaves the box
            ' unchecked.
            chk_point_system.Checked = IsNull(.Cells("point_system").Value, 0)
        End With
    End Sub
End Class
