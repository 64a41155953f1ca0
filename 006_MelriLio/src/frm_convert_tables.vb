''' <summary>
''' Lists the user tables of the connected SQL Server database, reads the chosen table's columns and
''' its primary key, and builds three texts: an upsert stored procedure, a load stored procedure,
''' and Visual Basic code that calls the upsert procedure. load_tables fills cmbtables and then
''' calls load_columns, which replaces dst_columns and primary_column. Every generator reads those
''' two fields together with cmbtables.Text, so the columns must match the selected table before
''' converting. btnconvert_Click runs the three generators in turn and then closes Connect.
''' </summary>
Public Class frm_convert_tables
    ''' <summary>
    ''' Holds one table named "columns" with fields Primary_key, table_name, column_name, data_type
    ''' and lenght. load_columns replaces it on each call, and both the generators and the browse
    ''' grid read it.
    ''' </summary>
    Dim dst_columns As DataSet
    Dim primary_column = Nothing
    ''' <summary>
    ''' The current SelectedValue (an object_id) is saved before rebinding and put back afterwards,
    ''' so a reload keeps the same table selected if it still exists. load_columns then runs
    ''' explicitly so the columns match that selection.
    ''' </summary>
    Public Sub load_tables()
        Try
            Dim tmp_obj = Nothing
            If IsNothing(cmbtables.SelectedValue) = False Then
                tmp_obj = cmbtables.SelectedValue
            End If
            ' Only user tables are listed, sorted by name. The object_id is the combo value and
            ' the name is its display text.
            Dim tablescmd = "select object_id,name from sys.objects where type_desc='User_table' order by name"
            Dim sendcom As New SqlClient.SqlCommand(tablescmd, Connect)
            Dim sdasender As New SqlClient.SqlDataAdapter(sendcom)
            Dim datatable As New DataSet
            sdasender.Fill(datatable, "tables")
            cmbtables.DataSource = datatable.Tables(0)
            cmbtables.DisplayMember = "name"
            cmbtables.ValueMember = "object_id"
            If IsNothing(tmp_obj) = False Then
                cmbtables.SelectedValue = tmp_obj
            End If
            load_columns()

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub
    ''' <summary>
    ''' For each column of the table named in cmbtables.Text, the query returns Primary_key, which
    ''' counts the key-column usages that belong to a PRIMARY KEY constraint. It also returns
    ''' data_type and character_maximum_length, aliased as lenght. That length is -1 for max types
    ''' and null for non-character types.
    ''' </summary>
    Public Sub load_columns()

        Try
            dst_columns = New DataSet
            Dim columns_command = "select (select count (column_name) from INFORMATION_SCHEMA.KEY_COLUMN_USAGE  where INFORMATION_SCHEMA.KEY_COLUMN_USAGE.column_name=INFORMATION_SCHEMA.COLUMNS.column_name  and INFORMATION_SCHEMA.KEY_COLUMN_USAGE.table_name=INFORMATION_SCHEMA.COLUMNS.table_name and exists (select 1 from INFORMATION_SCHEMA.TABLE_CONSTRAINTS tc where tc.CONSTRAINT_NAME=INFORMATION_SCHEMA.KEY_COLUMN_USAGE.CONSTRAINT_NAME and tc.CONSTRAINT_SCHEMA=INFORMATION_SCHEMA.KEY_COLUMN_USAGE.CONSTRAINT_SCHEMA and tc.CONSTRAINT_TYPE='PRIMARY KEY') ) as Primary_key,table_name,column_name ,data_type,character_maximum_length as lenght from INFORMATION_SCHEMA.COLUMNS where table_name=@table_name"
            Dim sendcom As New SqlClient.SqlCommand(columns_command, Connect)
            ' The filter uses the displayed table name, not the selected object_id, because
            ' INFORMATION_SCHEMA views are filtered by name.
            sendcom.Parameters.AddWithValue("@table_name", cmbtables.Text)
            Dim sdasender As New SqlClient.SqlDataAdapter(sendcom)

            sdasender.Fill(dst_columns, "columns")
            If dst_columns.Tables(0).Rows.Count > 0 Then
                ' Primary_key is the number of key constraint entries that list this column for
                ' this table. Only a count of exactly 1 matches here, and the first such row
                ' becomes primary_column, or Nothing when no row matches. When the table has no
                ' columns, primary_column keeps the previous table's value.
                Dim key_rows = dst_columns.Tables(0).Select(" Primary_key =1")
                If key_rows.Length > 0 Then primary_column = key_rows(0)("column_name").ToString Else primary_column = Nothing
            End If

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try

    End Sub
    Private Sub frm_convert_tables_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Skips the database access while the form is hosted in the designer.
        If Me.DesignMode = True Then Exit Sub
        load_tables()
    End Sub

    Private Sub cmbtables_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbtables.SelectedIndexChanged
        If Me.DesignMode = True Then Exit Sub

        load_columns()
    End Sub

    ''' <summary>
    ''' Shows the loaded column list in a modal grid, bound to the same dst_columns table.
    ''' table_name is hidden because every row repeats it.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim frm As New frmbrowse_tables_column
        frm.DataGridView1.DataSource = dst_columns
        frm.DataGridView1.DataMember = "columns"
        frm.DataGridView1.Columns("table_name").Visible = False

        frm.ShowDialog()
    End Sub

    Private Sub btnreload_Click(sender As Object, e As EventArgs) Handles btnreload.Click
        load_tables()
    End Sub
    ''' <summary>
    ''' Turns a catalogue type and length into a parameter declaration. For varchar and nvarchar the
    ''' length is appended, and -1 becomes (max): nvarchar with 50 gives "nvarchar(50)", and varchar
    ''' with -1 gives "varchar(max)". Every other type name is returned unchanged.
    ''' </summary>
    Public Function get_column_type(ByVal data_type As String, ByVal lenght As Object) As String
        Try
            Select Case data_type
                Case "int"

                    Return data_type
                Case "varchar"
                    If lenght = -1 Then Return data_type & "(max)"
                    Return data_type & "(" & lenght.ToString & ")"
                Case "nvarchar"
                    If lenght = -1 Then
                        Return data_type & "(max)"
                    Else
                        Return data_type & "(" & lenght.ToString & ")"

                    End If

                Case "image"
                    Return data_type
                Case "datetime"
                    Return data_type
                Case Else
                    Return data_type
            End Select

        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Joins every non-key column name with commas, in row order. For columns id, name, age with
    ''' key id, the result is "name,age". It returns Nothing when no column is left.
    ''' </summary>
    Public Function get_columns() As String
        Try
            Dim ret As String = Nothing
            For Each dr As DataRow In dst_columns.Tables(0).Rows
                If dr("column_name") <> primary_column Then
                    If IsNothing(ret) = True Then
                        ret = dr("column_name")
                    Else
                        ret = ret & "," & dr("column_name")
                    End If
                End If
            Next
            Return ret

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Function
    Public Function get_columns_parameter() As String
        Try
            Dim ret As String = Nothing
            For Each dr As DataRow In dst_columns.Tables(0).Rows
                If dr("column_name") <> primary_column Then
                    If IsNothing(ret) = True Then
                        ret = "@" & dr("column_name")
                    Else
                        ret = ret & ",@" & dr("column_name")
                    End If
                End If
            Next
            Return ret

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Function
    Public Function get_insert_statment() As String
        Try


            Dim completion As String = "if @check = 0 "
            completion &= vbCrLf & " begin " & vbCrLf
            completion &= "" & vbCrLf & "insert into " & cmbtables.Text & " (" & get_columns() & ") values ( " & get_columns_parameter() & ");" & vbCrLf

            completion &= vbCrLf & " end " & vbCrLf
            Return completion

        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Function
    Public Function get_columns_to_update() As String
        Try
            Dim ret As String = Nothing
            For Each dr As DataRow In dst_columns.Tables(0).Rows
                If dr("column_name") <> primary_column Then
                    If IsNothing(ret) = True Then
                        ret = dr("column_name") & "=@" & dr("column_name")
                    Else
                        ret = ret & "," & dr("column_name") & "=@" & dr("column_name")
                    End If
                End If
            Next
            Return ret

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Function
    ''' <summary>
    ''' Builds the branch that runs when a row with the key exists. It updates the non-key columns
    ''' where the key equals its parameter.
    ''' </summary>
    Public Function get_update_statment() As String
        Try


            Dim completion As String = "if @check > 0 "
            completion &= vbCrLf & " begin " & vbCrLf
            completion &= vbCrLf & "update " & cmbtables.Text & " set " & get_columns_to_update() & vbCrLf & " where " & primary_column & "=@" & primary_column & ";" & vbCrLf
            completion &= vbCrLf & " end " & vbCrLf
            Return completion

        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try


    End Function
    Public Sub convert_update_query()
        Try
            txtupdateboard.Clear()
            txtupdateboard.AppendText(vbCrLf & "create procedure" & " update_" & cmbtables.Text & vbCrLf)
            For i = 0 To dst_columns.Tables(0).Rows.Count - 1
                Dim currow = dst_columns.Tables(0).Rows(i)
                Dim text As String

                ' The last parameter gets no trailing comma, so the list stays valid T-SQL.
                If i = dst_columns.Tables(0).Rows.Count - 1 Then
                    text = vbCrLf & "@" & currow("column_name").ToString & "                 " & get_column_type(currow("data_type").ToString, currow("lenght"))
                    txtupdateboard.AppendText(text)
                Else
                    text = vbCrLf & "@" & currow("column_name").ToString & "                 " & get_column_type(currow("data_type").ToString, currow("lenght")) & ","
                    txtupdateboard.AppendText(text)
                End If

            Next
            txtupdateboard.AppendText(vbCrLf)
            txtupdateboard.AppendText(vbCrLf)
            txtupdateboard.AppendText(vbCrLf)
            txtupdateboard.AppendText(vbCrLf & "as")
            txtupdateboard.AppendText(vbCrLf)
            txtupdateboard.AppendText(vbCrLf)
            If IsNothing(primary_column) = False Then

                ' For key id on people this gives "set @check = (select count(id) from people
                ' where id=@id);". The result is 0 or more, which selects the insert or the update
                ' branch.
                Dim decleration As String = "declare @check int ;" & vbCrLf & "set @check = (select count(" & primary_column & ") from " & cmbtables.Text & " where " & primary_column & "=@" & primary_column & ");"


                txtupdateboard.AppendText(vbCrLf & decleration)
                txtupdateboard.AppendText(vbCrLf)
                txtupdateboard.AppendText(vbCrLf)
                txtupdateboard.AppendText(vbCrLf & get_insert_statment())
                txtupdateboard.AppendText(vbCrLf)
                txtupdateboard.AppendText(vbCrLf)
                txtupdateboard.AppendText(vbCrLf & get_update_statment())
                txtupdateboard.AppendText(vbCrLf)
            End If
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub
    ''' <summary>
    ''' Writes "create procedure load_&lt;table&gt;", taking only the key column as a parameter and
    ''' selecting the non-key columns of the matching row.
    ''' </summary>
    Public Sub convert_load_query()
        Try
            With txtloadboard
                .Clear()
                .AppendText(vbCrLf & "create procedure" & " load_" & cmbtables.Text & vbCrLf)
                For i = 0 To dst_columns.Tables(0).Rows.Count - 1
                    Dim currow = dst_columns.Tables(0).Rows(i)
                    Dim text As String
                    ' Only the column equal to primary_column becomes a parameter, so at most one
                    ' column with that name is declared.
                    If currow("column_name") = primary_column Then
                        text = vbCrLf & "@" & currow("column_name").ToString & "                 " & get_column_type(currow("data_type").ToString, currow("lenght"))
                        .AppendText(text)
                    End If

                Next
                .AppendText(vbCrLf)
                .AppendText(vbCrLf)
                .AppendText(vbCrLf)
                .AppendText(vbCrLf & "as")
                .AppendText(vbCrLf)
                .AppendText(vbCrLf)
                Dim text1 = "select " & get_columns() & " from " & cmbtables.Text & " where " & primary_column & " = @" & primary_column
                .AppendText(text1)
                .AppendText(vbCrLf)
                .AppendText(vbCrLf)


            End With
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub
    Public Sub convert_update_form_procedure()
        Try
            With txtupdateboardform
                .Clear()
                .AppendText(vbCrLf & "dim sql As String")
                .AppendText(vbCrLf & "sql=" & " " & """" & "update_" & cmbtables.Text & """")
                .AppendText(vbCrLf & "Dim cmd As New SqlCommand(sql, Me.Connect)")
                .AppendText(vbCrLf & "cmd.CommandType = CommandType.StoredProcedure")

                For i = 0 To dst_columns.Tables(0).Rows.Count - 1
                    Dim currow = dst_columns.Tables(0).Rows(i)
                    .AppendText(vbCrLf & "cmd.Parameters.Add( " & """" & "@" & currow("column_name") & """" & ", """" ) ")
                Next

                .AppendText(vbCrLf & "cmd.ExecuteNonQuery()")

                .AppendText(vbCrLf)
                .AppendText(vbCrLf)


            End With
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub
    ''' <summary>
    ''' Each generator clears and refills its own text box from the current dst_columns, and Connect
    ''' is closed only after all three have run.
    ''' </summary>
    Private Sub btnconvert_Click(sender As Object, e As EventArgs) Handles btnconvert.Click
        convert_update_query()
        convert_load_query()
        convert_update_form_procedure()
        Connect.Close()
    End Sub

    Private Sub btncopy_Click(sender As Object, e As EventArgs) Handles btncopy.Click
        ' Selecting all the text before Copy puts the whole generated procedure on the clipboard.
        txtupdateboard.SelectAll()
        txtupdateboard.Copy()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Copies the whole load procedure text.
        txtloadboard.SelectAll()
        txtloadboard.Copy()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' Copies the whole generated calling code.
        txtupdateboardform.SelectAll()
        txtupdateboardform.Copy()
    End Sub
End Class
