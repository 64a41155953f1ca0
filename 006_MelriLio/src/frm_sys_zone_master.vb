' Edits which cities make up a branch's delivery zone, along with each city's service percentage
' and amount. Branches load into cmb_branches, and each branch selection reloads a grid of all
' cities, with the cities already in that branch's zone ticked. Saving replaces the branch's zone
' rows in one transaction on the shared Connect connection. It inserts a row for each ticked city,
' tagged with the price list chosen in cmb_menu, and writes service values back for every city
' before reloading the grid.
Imports System.Data.SqlClient

Public Class frm_sys_zone_master
    Dim id As Integer
    Public city_id As Integer
    ''' <summary>
    ''' Fills cmb_branches from a stored procedure for the given company. It shows Arabic or English
    ''' names according to Selected_Language. Errors are shown in a message box instead of being
    ''' thrown.
    ''' </summary>
    Public Sub load_sys_branch_master(ByVal company_master_id As Integer)

        Try


            Dim dst As New DataSet
            Dim sql As String
            sql = "load_sys_branch_master"
            Dim Com As SqlClient.SqlCommand
            Com = New SqlClient.SqlCommand(sql, Connect)
            Com.CommandType = CommandType.StoredProcedure
            Com.Parameters.Add("@company_master_id", company_master_id)
            Dim da As SqlClient.SqlDataAdapter


            da = New SqlClient.SqlDataAdapter(Com)

            da.Fill(dst, "load_sys_branch_master")

            cmb_branches.DataSource = dst.Tables("load_sys_branch_master")


            If Selected_Language = "arabic" Then

                cmb_branches.DisplayMember = "branch_master_ar_name"
            Else
                cmb_branches.DisplayMember = "branch_master_en_name"
            End If
            ' Set last because, as the load handler's note says, assigning ValueMember raises the
            ' event that loads the city grid, and that handler needs a numeric id by then.
            cmb_branches.ValueMember = "branch_master_id"


        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Runs two queries in one batch. The first returns every city with an extra Select bit
    ''' defaulting to 0, and the second returns the selected branch's zone rows. The adapter names
    ''' the tables load_sys_city_master and load_sys_city_master1; only the first is bound, and the
    ''' second is read by index.
    ''' </summary>
    Public Sub load_city_master()
        Try


            Dim connection As SqlConnection
            connection = conn.Get_Connection()
            Dim dst As New DataSet
            Dim sql As String
            sql = "select *,convert(bit,0) as [Select] from sys_city_master ;select * from sys_delivery_zone_master where branch_master_id=@branch_master_id"
            Dim Com As SqlClient.SqlCommand
            Com = New SqlClient.SqlCommand(sql, connection)
            Com.CommandType = CommandType.Text
            Com.Parameters.Add("@branch_master_id", cmb_branches.SelectedValue)
            Dim da As SqlClient.SqlDataAdapter


            da = New SqlClient.SqlDataAdapter(Com)

            da.Fill(dst, "load_sys_city_master")
            If Not IsNothing(connection) Then
                If connection.State = ConnectionState.Open Then
                    SqlConnection.ClearAllPools()
                    connection.Close()
                End If
                connection.Dispose()
            End If

            Com.Dispose()

            dg_city.DataSource = dst
            dg_city.DataMember = "load_sys_city_master"
            For Each column As DataGridViewColumn In dg_city.Columns
                column.Visible = False
                column.ReadOnly = True
            Next
            ' A city is ticked when any zone row of the branch has its city_id. For example, city
            ' 7 builds the filter city_id='7', and any match sets Select to True; unmatched cities
            ' keep the 0 from the query.
            For Each row As DataRow In dst.Tables(0).Rows

                ' Use the Select method to find all rows matching the filter.
                If dst.Tables(1).Select("city_id='" & row("city_id") & "'").Length > 0 Then
                    row("Select") = "True"
                Else
                End If



            Next

            ' Every column was hidden and made read-only above. Only names, service values and the
            ' tick box are shown again, and only the tick box and service values become editable.
            dg_city.Columns("city_en_name").Visible = True
            dg_city.Columns("city_ar_name").Visible = True
            dg_city.Columns("srv_percentage").Visible = True
            dg_city.Columns("srv_amount").Visible = True
            dg_city.Columns("Select").Visible = True

            dg_city.Columns("Select").ReadOnly = False
            dg_city.Columns("srv_percentage").ReadOnly = False
            dg_city.Columns("srv_amount").ReadOnly = False
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub
    Dim myTrans As SqlTransaction
    ''' <summary>
    ''' The same command object is reused for every statement, so its parameters are cleared before
    ''' each one. If the transaction is not committed, it is rolled back when disposed in the Catch
    ''' or Finally block.
    ''' </summary>
    Public Sub update_city_master()


        ' Start a local transaction.
        Dim Com As SqlClient.SqlCommand
        Com = Connect.CreateCommand()
        Com.CommandType = CommandType.StoredProcedure
        ' Begun outside the Try, so a failure to start the transaction reaches the caller instead
        ' of the message box.
        myTrans = Connect.BeginTransaction()

        ' Must assign both transaction object and connection
        ' to Command object for a pending local transaction

        Com.Connection = Connect
        Com.Transaction = myTrans


        Try
            Com.Parameters.Clear()
            Com.CommandText = "delete sys_delivery_zone_master where branch_master_id=@branch_master_id"
            Com.Parameters.Add("@branch_master_id", cmb_branches.SelectedValue)
            Com.CommandType = CommandType.Text
            Com.ExecuteNonQuery()
            ' Commits any pending cell edit so that a tick the user just clicked is seen by the
            ' loop.
            dg_city.EndEdit()
            For Each row As DataGridViewRow In dg_city.Rows
                If row.Cells("Select").Value = True Then
                    Com.Parameters.Clear()
                    Com.CommandType = CommandType.Text
                    Com.CommandText = "insert into  sys_delivery_zone_master (branch_master_id, city_id,price_list_master_id)  values (@branch_master_id, @city_id,@price_list_master_id)"
                    Com.Parameters.Add("@branch_master_id", cmb_branches.SelectedValue)
                    Com.Parameters.Add("@city_id", row.Cells("city_id").Value)

                    ' The price list id comes from cmb_menu, so every zone row inserted in one
                    ' save shares the same price list.
                    Com.Parameters.Add("@price_list_master_id", cmb_menu.SelectedValue)


                    Com.ExecuteNonQuery()
                End If
                ' Runs for every grid row, ticked or not. Empty service cells are written as 0
                ' through IsNull, so a blank srv_amount becomes 0.
                Com.Parameters.Clear()
                Com.CommandText = "update sys_city_master set srv_percentage=@srv_percentage ,srv_amount=@srv_amount where  city_id=@city_id;"
                Com.Parameters.Add("@city_id", row.Cells("city_id").Value)
                Com.Parameters.Add("@srv_percentage", IsNull(row.Cells("srv_percentage").Value, 0))
                Com.Parameters.Add("@srv_amount", IsNull(row.Cells("srv_amount").Value, 0))
                Com.ExecuteNonQuery()

            Next
            myTrans.Commit()
            ' Reloads only after the commit, so the grid shows the saved state; on failure the
            ' grid keeps the user's unsaved edits.
            load_city_master()

        Catch ex As Exception
            Try

                ' Resets city_id and disposes the uncommitted transaction, which undoes the
                ' delete, inserts and updates, before showing the error text.
                city_id = 0

                myTrans.Dispose()
                MsgBox(ex.Message, MsgBoxStyle.OkOnly)
            Catch rollbackEx As SqlException
                If Not (myTrans.Connection Is Nothing) Then
                    Console.WriteLine("An exception of type " & rollbackEx.GetType.ToString & " was encountered while attempting to roll back the transaction.")
                End If
            End Try

            Console.WriteLine("An exception of type " & ex.GetType.ToString & "was encountered while inserting the data.")
            Console.WriteLine("Neither record was written to database.")
        Finally
            myTrans.Dispose()
        End Try

    End Sub

    Private Sub frm_sys_zone_master_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Not Me.DesignMode Then

            ' The id selected here is the one update_city_master stores with each inserted zone
            ' row.
            cmb_menu.DataSource = dst_price_list.Tables(0)

            cmb_menu.DisplayMember = "price_list_master_en_name"

            cmb_menu.ValueMember = "price_list_master_id"
            ' Binding the branch list loads the city grid: setting its ValueMember raises
            ' SelectedValueChanged on .NET, ValueMemberChanged on Mono.
            load_sys_branch_master(company_master_id)

        End If
    End Sub

    Private Sub DataGridView1_SelectionChanged(sender As Object, e As EventArgs) Handles dg_city.SelectionChanged
    End Sub

    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub btn_update_record_Click(sender As Object, e As EventArgs) Handles btn_update_record.Click
        ' update_city_master reports its own errors rather than throwing, except when the
        ' transaction cannot begin. So this call runs after failed saves as well.
        update_city_master()
        frmsplash.load_cities_master()
    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dg_city.CellContentClick

    End Sub

    Private Sub cmb_branches_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmb_branches.SelectedValueChanged, cmb_branches.ValueMemberChanged
        ' While the combo is being bound, SelectedValue can be a whole row object rather than an
        ' id. Loading only on a numeric value keeps that object out of the query parameter.
        If IsNumeric(cmb_branches.SelectedValue) Then
            load_city_master()
        End If
    End Sub
End Class
