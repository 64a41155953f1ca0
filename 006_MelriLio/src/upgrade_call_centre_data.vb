''' <summary>
''' Copies call centre master data from an old store into new tables in two phases. Construction
''' runs one query that returns eleven result sets, keeps them in a DataSet and renames them by
''' position. update_call_centre_data later opens a transaction and hands one shared command to
''' eleven private steps. Each step replays one of those tables row by row through its own stored
''' procedure. The transaction lives in a field so that every step can roll it back before
''' rethrowing, and the outer function turns such a failure into a False result. The steps depend on
''' the DataSet built at construction and on the field set by update_call_centre_data, so only that
''' function should call them.
''' </summary>
Public Class upgrade_call_centre_data

    Dim dst_data As DataSet

    'Constructor for the class, it loads the old data that goes into the new tables
    Sub New()
        load_call_centre_data()
    End Sub

    ''' <summary>
    ''' Loads every source table in a single round trip, so the stored procedure's result set order
    ''' is the contract the renaming below depends on.
    ''' </summary>
    Private Sub load_call_centre_data()
        Dim con As SqlClient.SqlConnection = conn.Get_Connection
        Try
            ' The command type is left at its Text default. SQL Server runs a bare procedure name
            ' as a call when it is the first statement of a batch, so no parameters or CommandType
            ' are needed here.
            Dim cmd As New SqlClient.SqlCommand("load_call_centre_data", con)

            dst_data = New DataSet
            Dim da_data As New SqlClient.SqlDataAdapter(cmd)
            ' Fill names the first result set load_call_centre_data and the later ones
            ' load_call_centre_data1, load_call_centre_data2 and so on. That is why they are
            ' renamed by index rather than looked up by name.
            da_data.Fill(dst_data, "load_call_centre_data")

            ' The names are assigned by position. If the procedure returns fewer than eleven
            ' result sets, indexing a missing table throws partway through, and the tables after
            ' that point keep their generated names. The update step for such a table then finds
            ' no table by its expected name and fails.
            dst_data.Tables(0).TableName = "price_list"
            dst_data.Tables(1).TableName = "groups"
            dst_data.Tables(2).TableName = "items"
            dst_data.Tables(3).TableName = "units"
            dst_data.Tables(4).TableName = "item_groups"
            dst_data.Tables(5).TableName = "barcode"
            dst_data.Tables(6).TableName = "item_prices"
            dst_data.Tables(7).TableName = "branches"
            dst_data.Tables(8).TableName = "city"
            dst_data.Tables(9).TableName = "employee"
            dst_data.Tables(10).TableName = "logindata"
        Catch ex As Exception
            ' The error is only displayed, so construction still completes with whatever data was
            ' loaded. The failure surfaces later, when update_call_centre_data runs.
            MsgBox(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Set by update_call_centre_data before any step runs. Every private update step uses it to
    ''' roll back, so the steps cannot work on their own.
    ''' </summary>
    Dim myTrans As SqlClient.SqlTransaction

    ''' <summary>
    ''' Copies all eleven loaded tables into the new tables, one stored procedure call per row.
    ''' Returns True after the commit and False when a step or the commit fails.
    ''' </summary>
    Function update_call_centre_data()

        ' One connection and one command serve all eleven steps. Each step rewrites CommandText
        ' and parameters before every execution.
        Dim con As SqlClient.SqlConnection = conn.Get_Connection
        Dim cmd As SqlClient.SqlCommand = con.CreateCommand
        cmd.CommandType = CommandType.StoredProcedure

        ' The command must be enlisted in this transaction. SqlClient refuses to execute a command
        ' on a connection with a pending transaction unless the command carries that transaction.
        myTrans = con.BeginTransaction()
        cmd.Connection = con
        cmd.Transaction = myTrans

        Try
            ' The steps run in a fixed order: price lists, groups, items, barcodes, item groups,
            ' item prices, units, branches, cities, employees, login data. Since every row goes
            ' through the same transaction, a failure in any step undoes every earlier step as
            ' well. For example, if the second items row fails, the price lists, the groups and
            ' the first item are all undone.
            update_inv_price_list_master(cmd)
            update_inv_specifications_master(cmd)
            update_inv_item_master(cmd)
            update_inv_barcode_master(cmd)
            update_inv_item_master_specifications(cmd)
            update_inv_item_price_list(cmd)
            update_inv_unit_master(cmd)
            update_sys_branch_master(cmd)
            update_sys_city_master(cmd)
            update_hr_employee_master(cmd)
            update_hr_emp_login_data(cmd)

            myTrans.Commit()
            ' Empties every SqlClient connection pool in the process, so connections opened after
            ' this point are new physical connections.
            SqlClient.SqlConnection.ClearAllPools()
            ' The function has no As clause, so the result is a Boolean boxed as Object.
            Return True
        Catch ex As Exception
            Try
                ' This is reached after a step has already rolled back, displayed its own message
                ' and rethrown. The same exception is therefore shown a second time here.
                myTrans.Dispose()
                MsgBox(ex)
            Catch ex2 As SqlClient.SqlException
                Dim _Connection As SqlClient.SqlConnection = myTrans.Connection
                MsgBox(ex2)
            End Try
            ' Callers learn of any failure only through this False value, because the exception is
            ' not rethrown.
            Return False
        Finally
            ' Runs on both the commit and the failure path, after the Return value has been
            ' chosen.
            myTrans.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Each row becomes one call to update_inv_price_list_master. An empty table makes no call, and
    ''' three rows make three calls.
    ''' </summary>
    Private Sub update_inv_price_list_master(ByVal cmd As SqlClient.SqlCommand)
        Try
            For Each _row As DataRow In dst_data.Tables("price_list").Rows
                ' The command object is shared, so the previous row's or step's parameters are
                ' cleared first. Without this, the procedure would receive duplicate parameter
                ' names.
                cmd.Parameters.Clear()
                cmd.CommandText = "update_inv_price_list_master"
                cmd.CommandType = CommandType.StoredProcedure
                ' Column values are passed through unchanged, and a DBNull value reaches the
                ' procedure as NULL. A missing column name throws an ArgumentException, which goes
                ' to the rollback below.
                cmd.Parameters.Add("@price_list_master_id", _row("price_list_master_id"))
                cmd.Parameters.Add("@price_list_type_id", _row("price_list_type_id"))
                cmd.Parameters.Add("@price_list_master_en_name", _row("price_list_master_en_name"))
                cmd.Parameters.Add("@price_list_master_ar_name", _row("price_list_master_ar_name"))
                cmd.Parameters.Add("@price_list_master_descr", _row("price_list_master_descr"))
                cmd.Parameters.Add("@active", _row("active"))
                cmd.ExecuteNonQuery()
            Next
        Catch ex As Exception
            ' Rolls back the whole transaction, not just this step. The bare Throw then passes the
            ' original exception to update_call_centre_data, which returns False.
            myTrans.Rollback()
            MsgBox(ex)
            Throw
        End Try
    End Sub
    Private Sub update_inv_specifications_master(ByVal cmd As SqlClient.SqlCommand)
        Try
            ' The groups result set feeds the specifications procedure, including its parent id
            ' and sort columns.
            For Each _row As DataRow In dst_data.Tables("groups").Rows
                cmd.Parameters.Clear()
                cmd.CommandText = "update_inv_specifications_master"
                cmd.CommandType = CommandType.StoredProcedure
                cmd.Parameters.Add("@specifications_id", _row("specifications_id"))
                cmd.Parameters.Add("@specifications_parent_id", _row("specifications_parent_id"))
                cmd.Parameters.Add("@specifications_en_name", _row("specifications_en_name"))
                cmd.Parameters.Add("@specifications_ar_name", _row("specifications_ar_name"))
                cmd.Parameters.Add("@active", _row("active"))
                cmd.Parameters.Add("@specifications_description", _row("specifications_description"))
                cmd.Parameters.Add("@sort", _row("sort"))
                cmd.ExecuteNonQuery()
            Next
        Catch ex As Exception
            myTrans.Rollback()
            MsgBox(ex)
            Throw
        End Try
    End Sub
    Private Sub update_inv_item_master(ByVal cmd As SqlClient.SqlCommand)
        Try
            ' Items carry unit_master_id, yet the units step runs after this one and after the
            ' barcode step.
            For Each _row As DataRow In dst_data.Tables("items").Rows
                cmd.Parameters.Clear()
                cmd.CommandText = "update_inv_item_master"
                cmd.CommandType = CommandType.StoredProcedure
                cmd.Parameters.Add("@item_master_id", _row("item_master_id"))
                cmd.Parameters.Add("@item_master_en_name", _row("item_master_en_name"))
                cmd.Parameters.Add("@item_master_ar_name", _row("item_master_ar_name"))
                cmd.Parameters.Add("@unit_master_id", _row("unit_master_id"))
                cmd.Parameters.Add("@active", _row("active"))
                cmd.Parameters.Add("@inv_allocation_cost_method_id", _row("inv_allocation_cost_method_id"))
                cmd.Parameters.Add("@on_hand_qty", _row("on_hand_qty"))
                cmd.Parameters.Add("@item_code", _row("item_code"))
                cmd.ExecuteNonQuery()
            Next
        Catch ex As Exception
            myTrans.Rollback()
            MsgBox(ex)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Unit rows are sent with five parameters and use the same clear-then-execute pattern as the
    ''' other steps.
    ''' </summary>
    Private Sub update_inv_unit_master(ByVal cmd As SqlClient.SqlCommand)
        Try
            For Each _row As DataRow In dst_data.Tables("units").Rows
                cmd.Parameters.Clear()
                cmd.CommandText = "update_inv_unit_master"
                cmd.CommandType = CommandType.StoredProcedure
                cmd.Parameters.Add("@unit_master_id", _row("unit_master_id"))
                cmd.Parameters.Add("@unit_master_en_name", _row("unit_master_en_name"))
                cmd.Parameters.Add("@unit_master_ar_name", _row("unit_master_ar_name"))
                cmd.Parameters.Add("@unit_master_descr", _row("unit_master_descr"))
                cmd.Parameters.Add("@active", _row("active"))
                cmd.ExecuteNonQuery()
            Next
        Catch ex As Exception
            myTrans.Rollback()
            MsgBox(ex)
            Throw
        End Try
    End Sub

    Private Sub update_inv_barcode_master(ByVal cmd As SqlClient.SqlCommand)
        Try
            ' Barcode rows link an item to a unit and a factor, and are replayed after items.
            For Each _row As DataRow In dst_data.Tables("barcode").Rows
                cmd.Parameters.Clear()
                cmd.CommandText = "update_inv_barcode_master"
                cmd.CommandType = CommandType.StoredProcedure
                cmd.Parameters.Add("@barcode_master_id", _row("barcode_master_id"))
                cmd.Parameters.Add("@item_master_id", _row("item_master_id"))
                cmd.Parameters.Add("@barcode", _row("barcode"))
                cmd.Parameters.Add("@barcode_name", _row("barcode_name"))
                cmd.Parameters.Add("@unit_master_id", _row("unit_master_id"))
                cmd.Parameters.Add("@factor", _row("factor"))
                cmd.Parameters.Add("@active", _row("active"))
                cmd.ExecuteNonQuery()
            Next
        Catch ex As Exception
            myTrans.Rollback()
            MsgBox(ex)
            Throw
        End Try
    End Sub

    Private Sub update_inv_item_master_specifications(ByVal cmd As SqlClient.SqlCommand)
        Try
            ' Each row links one item to one specification, by id only.
            For Each _row As DataRow In dst_data.Tables("item_groups").Rows
                cmd.Parameters.Clear()
                cmd.CommandText = "update_inv_item_master_specifications"
                cmd.CommandType = CommandType.StoredProcedure
                cmd.Parameters.Add("@item_master_specifications_id", _row("item_master_specifications_id"))
                cmd.Parameters.Add("@item_master_id", _row("item_master_id"))
                cmd.Parameters.Add("@specifications_id", _row("specifications_id"))
                cmd.ExecuteNonQuery()
            Next
        Catch ex As Exception
            myTrans.Rollback()
            MsgBox(ex)
            Throw
        End Try
    End Sub
    Private Sub update_inv_item_price_list(ByVal cmd As SqlClient.SqlCommand)
        Try

            ' Price rows reference an item, a barcode and a price list. All three were replayed by
            ' earlier steps in this transaction.
            For Each _row As DataRow In dst_data.Tables("item_prices").Rows

                cmd.Parameters.Clear()
                cmd.CommandText = "update_inv_item_price_list"
                cmd.CommandType = CommandType.StoredProcedure

                cmd.Parameters.Add("@item_price_list_id", _row("item_price_list_id"))
                cmd.Parameters.Add("@item_master_id", _row("item_master_id"))
                cmd.Parameters.Add("@barcode_master_id", _row("barcode_master_id"))
                cmd.Parameters.Add("@price_list_master_id", _row("price_list_master_id"))
                cmd.Parameters.Add("@sales_price", _row("sales_price"))
                cmd.Parameters.Add("@net_price", _row("net_price"))
                cmd.Parameters.Add("@max_discount", _row("max_discount"))

                cmd.ExecuteNonQuery()

            Next
        Catch ex As Exception
            myTrans.Rollback()
            MsgBox(ex)
            Throw
        End Try
    End Sub
    Private Sub update_sys_branch_master(ByVal cmd As SqlClient.SqlCommand)
        Try

            ' Only ids and the two names are sent; any other columns in the branches result set
            ' are ignored.
            For Each _row As DataRow In dst_data.Tables("branches").Rows

                cmd.Parameters.Clear()
                cmd.CommandText = "update_sys_branch_master"
                cmd.CommandType = CommandType.StoredProcedure

                cmd.Parameters.Add("@branch_master_id", _row("branch_master_id"))
                cmd.Parameters.Add("@company_master_id", _row("company_master_id"))
                cmd.Parameters.Add("@branch_master_en_name", _row("branch_master_en_name"))
                cmd.Parameters.Add("@branch_master_ar_name", _row("branch_master_ar_name"))


                cmd.ExecuteNonQuery()

            Next
        Catch ex As Exception
            myTrans.Rollback()
            MsgBox(ex)
            Throw
        End Try
    End Sub

    Private Sub update_sys_city_master(ByVal cmd As SqlClient.SqlCommand)
        Try

            ' City rows also carry a branch id, although branches are replayed in the step just
            ' before this one.
            For Each _row As DataRow In dst_data.Tables("city").Rows

                cmd.Parameters.Clear()
                cmd.CommandText = "update_sys_city_master"
                cmd.CommandType = CommandType.StoredProcedure

                cmd.Parameters.Add("@city_id", _row("city_id"))
                cmd.Parameters.Add("@country_id", _row("country_id"))
                cmd.Parameters.Add("@city_en_name", _row("city_en_name"))
                cmd.Parameters.Add("@city_ar_name", _row("city_ar_name"))
                cmd.Parameters.Add("@city_prefix_code", _row("city_prefix_code"))
                cmd.Parameters.Add("@active", _row("active"))
                cmd.Parameters.Add("@branch_master_id", _row("branch_master_id"))
                cmd.Parameters.Add("@srv_percentage", _row("srv_percentage"))
                cmd.Parameters.Add("@srv_amount", _row("srv_amount"))


                cmd.ExecuteNonQuery()

            Next
        Catch ex As Exception
            myTrans.Rollback()
            MsgBox(ex)
            Throw
        End Try
    End Sub

    Private Sub update_hr_employee_master(ByVal cmd As SqlClient.SqlCommand)
        Try

            ' Nineteen columns are mapped one to one onto parameters of the same name. A row
            ' missing any of them aborts the whole transaction.
            For Each _row As DataRow In dst_data.Tables("employee").Rows

                cmd.Parameters.Clear()
                cmd.CommandText = "update_hr_employee_master"
                cmd.CommandType = CommandType.StoredProcedure

                cmd.Parameters.Add("@emp_id", _row("emp_id"))
                cmd.Parameters.Add("@emp_name", _row("emp_name"))
                cmd.Parameters.Add("@emp_cpr_no", _row("emp_cpr_no"))
                cmd.Parameters.Add("@emp_passport_no", _row("emp_passport_no"))
                cmd.Parameters.Add("@emp_gender_id", _row("emp_gender_id"))
                cmd.Parameters.Add("@emp_birth_date", _row("emp_birth_date"))
                cmd.Parameters.Add("@emp_social_state_id", _row("emp_social_state_id"))
                cmd.Parameters.Add("@emp_join_date", _row("emp_join_date"))
                cmd.Parameters.Add("@emp_nationality_id", _row("emp_nationality_id"))
                cmd.Parameters.Add("@blood_master_id", _row("blood_master_id"))
                cmd.Parameters.Add("@emp_religion_id", _row("emp_religion_id"))
                cmd.Parameters.Add("@emp_account_id", _row("emp_account_id"))
                cmd.Parameters.Add("@emp_bank_name", _row("emp_bank_name"))
                cmd.Parameters.Add("@emp_bank_account_no", _row("emp_bank_account_no"))
                cmd.Parameters.Add("@emp_job_id", _row("emp_job_id"))
                cmd.Parameters.Add("@emp_current_job_level", _row("emp_current_job_level"))
                cmd.Parameters.Add("@emp_spcialist_id", _row("emp_spcialist_id"))
                cmd.Parameters.Add("@basic_salary", _row("basic_salary"))
                cmd.Parameters.Add("@emp_branch_id", _row("emp_branch_id"))


                cmd.ExecuteNonQuery()

            Next
        Catch ex As Exception
            myTrans.Rollback()
            MsgBox(ex)
            Throw
        End Try
    End Sub

    Private Sub update_hr_emp_login_data(ByVal cmd As SqlClient.SqlCommand)
        Try

            ' This is the last step, so a failure here still undoes every table copied before it.
            For Each _row As DataRow In dst_data.Tables("logindata").Rows

                cmd.Parameters.Clear()
                cmd.CommandText = "update_hr_emp_login_data"
                cmd.CommandType = CommandType.StoredProcedure

                cmd.Parameters.Add("@user_id", _row("user_id"))
                cmd.Parameters.Add("@emp_id", _row("emp_id"))
                cmd.Parameters.Add("@login_id", _row("login_id"))
                cmd.Parameters.Add("@password", _row("password"))
                cmd.Parameters.Add("@sys_privilage_type_id", _row("sys_privilage_type_id"))


                cmd.ExecuteNonQuery()

            Next
        Catch ex As Exception
            ' Like every step, this rolls back before rethrowing. Commit is therefore reached only
            ' if all eleven loops finish.
            myTrans.Rollback()
            MsgBox(ex)
            Throw
        End Try
    End Sub

End Class
