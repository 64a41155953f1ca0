''' <summary>
''' Builds one double-entry journal in memory and saves it through the caller's connection, command
''' and transaction. The constructor creates a DataSet holding one header row and an empty details
''' table, add_journal appends lines to it, and Update_acc_journal_ledger writes everything out.
''' Saving first checks that the rate-weighted debits equal the credits. It then writes the header,
''' calls the delete procedure with the ids of lines already stored, and writes each line. One
''' SqlCommand is reused for every call, with its parameters cleared each time, and journal_id
''' carries the header's id into the line calls.
''' </summary>
Public Class journal_ledger
    Private cmd As SqlClient.SqlCommand
    Private pos_id, emp_id, company_master_id, branch_master_id As Integer
    Private journal_date As Date
    Private journal_descr As String
    Private Connect As SqlClient.SqlConnection
    Private myTrans As SqlClient.SqlTransaction
    Private dst As DataSet
    ''' <summary>
    ''' Holds the id passed to the constructor until a save replaces it with the id returned by the
    ''' header procedure; the line procedures all use this field.
    ''' </summary>
    Public journal_id As Integer
    Private document_type_id, doc_id As Integer
    Private doc_ref As String

    Sub add_journal(ByVal acc_id As Integer, ByVal debit_amt As Decimal, ByVal credit_amt As Decimal, ByVal currency_id As Integer, _
                   ByVal currency_rate As Decimal, ByVal journal_descr As String)

        Try
            ' The table exists once the constructor has run; if it does not, the line is silently
            ' skipped.
            If Not IsNothing(dst.Tables("details")) Then

                ' acc_code, acc_name and journal_tran_id stay DBNull here, so a line added this
                ' way is saved as new, with tran id 0.
                Dim dr As DataRow = dst.Tables("details").Rows.Add()
                dr("acc_id") = acc_id
                dr("debit_amt") = debit_amt
                dr("credit_amt") = credit_amt
                dr("currency_id") = currency_id
                dr("currency_rate") = currency_rate
                dr("journal_descr") = journal_descr
                ' Marks the rows unchanged; saving reads every row, so the row state has no effect
                ' on what is written.
                dst.AcceptChanges()
            End If
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub

    Sub New(ByVal cn As SqlClient.SqlConnection, ByVal myTrans As SqlClient.SqlTransaction, ByVal cm As SqlClient.SqlCommand, _
            ByVal pos_id As Integer, ByVal emp_id As Integer, ByVal company_master_id As Integer, _
            ByVal branch_master_id As Integer, ByVal Journalid As Integer, ByVal journaldate As Date, _
            ByVal journaldescr As String, ByVal document_type_id As Integer, ByVal doc_id As Integer, ByVal doc_ref As String)
        Try
            Connect = cn
            cmd = cm
            Me.myTrans = myTrans
            dst = New DataSet
            ' The entry's header row and its lines, with the columns the methods below fill and read.
            dst.Tables.Add("header")
            For Each c As String In {"journal_id", "journal_date", "company_master_id", "branch_master_id", "emp_id", "pos_id", "acc_period_master_id", "journal_descr", "document_type_id", "doc_id", "doc_ref"}
                dst.Tables("header").Columns.Add(c)
            Next
            dst.Tables.Add("details")
            For Each c As String In {"journal_tran_id", "acc_id", "acc_code", "acc_name", "debit_amt", "credit_amt", "currency_id", "currency_rate", "journal_descr"}
                ' Only the amount columns and currency_rate are typed Decimal, so the totals
                ' multiply numeric values; the other columns accept any object.
                dst.Tables("details").Columns.Add(c, If(c.EndsWith("_amt") OrElse c = "currency_rate", GetType(Decimal), GetType(Object)))
            Next
            Me.document_type_id = document_type_id
            Me.doc_id = doc_id
            Me.doc_ref = doc_ref
            journal_date = journaldate
            journal_descr = journaldescr
            journal_id = Journalid
            Me.pos_id = pos_id
            Me.emp_id = emp_id
            Me.company_master_id = company_master_id
            Me.branch_master_id = branch_master_id

            Dim dr As DataRow = dst.Tables("header").Rows.Add()
            ' The header row keeps 0 here, while the save sends the journal_id field instead.
            dr("journal_id") = 0
            dr("journal_date") = journal_date
            dr("company_master_id") = company_master_id
            dr("branch_master_id") = branch_master_id
            dr("emp_id") = emp_id
            dr("pos_id") = pos_id
            dr("acc_period_master_id") = 1
            dr("journal_descr") = journal_descr
            dr("document_type_id") = document_type_id
            dr("doc_id") = doc_id
            dr("doc_ref") = doc_ref

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub

    Function Update_acc_journal_ledger() As Boolean
        ' The save stops before any database call when the weighted totals differ, e.g. a debit of
        ' 100 at rate 1.5 against a credit of 140 at rate 1.
        If check_total() = False Then
            MsgBox("Double entry not equal ,please check amount !", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Return False
        End If

        Try
            Dim dr As DataRow = dst.Tables("header").Rows.Item(0)
            cmd.Parameters.Clear()
            ' CommandType is not set here, so the header call uses whatever the passed command
            ' already has; the detail methods set it to StoredProcedure.
            cmd.CommandText = "update_acc_journal_ledger_header"
            ' InputOutput sends the current id, 0 for a new journal, and reads back the id the
            ' procedure leaves in it.
            cmd.Parameters.Add("@journal_id", SqlDbType.Int).Direction = ParameterDirection.InputOutput
            cmd.Parameters("@journal_id").Value = journal_id
            cmd.Parameters.Add("@journal_date", Format(journal_date, date_frmt))
            cmd.Parameters.Add("@journal_descr", journal_descr)
            cmd.Parameters.Add("@branch_master_id", branch_master_id)
            cmd.Parameters.Add("@company_master_id", company_master_id)
            cmd.Parameters.Add("@emp_id", emp_id)
            cmd.Parameters.Add("@pos_id", pos_id)
            cmd.Parameters.Add("@document_type_id", dr("document_type_id"))
            cmd.Parameters.Add("@doc_id", dr("doc_id"))
            cmd.Parameters.Add("@doc_ref", dr("doc_ref"))
            cmd.ExecuteNonQuery()
            journal_id = cmd.Parameters("@journal_id").Value

            ' The delete must run after the header call, so that it receives the returned id, and
            ' before the lines are written.
            delete_acc_journal_ledger_details(cmd, journal_id)
            For Each dr In dst.Tables("details").Rows
                update_acc_journal_ledger_details(cmd, dr)
            Next

            Return True

        Catch ex As Exception
            ' Failures in the detail methods have already rolled back and rethrown, and they end
            ' here, so the save returns False.
            myTrans.Dispose()
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Return False
        End Try

    End Function

    Friend Sub update_acc_journal_ledger_details(ByVal cmd As SqlClient.SqlCommand, ByVal dr As DataRow)
        Try
            cmd.Parameters.Clear()
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText = "update_acc_journal_ledger_details"
            ' A line with no stored id is sent with 0.
            cmd.Parameters.Add("@journal_tran_id", IsNull(dr("journal_tran_id"), 0))
            cmd.Parameters.Add("@journal_id", journal_id)
            cmd.Parameters.Add("@journal_descr", dr("journal_descr"))
            cmd.Parameters.Add("@acc_id", dr("acc_id"))
            cmd.Parameters.Add("@acc_code", dr("acc_code"))
            cmd.Parameters.Add("@acc_name", dr("acc_name"))
            cmd.Parameters.Add("@currency_id", dr("currency_id"))
            cmd.Parameters.Add("@currency_rate", dr("currency_rate"))
            cmd.Parameters.Add("@debit_amt", dr("debit_amt"))
            cmd.Parameters.Add("@credit_amt", dr("credit_amt"))
            cmd.Parameters.Add("@emp_id", emp_id)
            cmd.Parameters.Add("@pos_id", pos_id)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            ' The rollback happens before the rethrow, so the caller's catch gets the error after
            ' the transaction has already been undone.
            myTrans.Rollback()
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' Joins the stored ids of the lines with commas; for ids 5, none and 9 the result is "5,9". If
    ''' no line has an id above 0, the function returns Nothing.
    ''' </summary>
    Friend Function get_old_transactions() As String
        For Each dr As DataRow In dst.Tables("details").Rows
            If IsNull(dr("journal_tran_id"), 0) > 0 Then
                If get_old_transactions = Nothing Then
                    get_old_transactions = dr("journal_tran_id")
                Else
                    get_old_transactions = get_old_transactions & "," & dr("journal_tran_id")
                End If
            End If
        Next
    End Function

    Friend Sub delete_acc_journal_ledger_details(ByVal cmd As SqlClient.SqlCommand, ByVal journal_id As Integer)
        Dim old_trans As String
        Try
            old_trans = get_old_transactions()
            cmd.Parameters.Clear()
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText = "delete_acc_journal_ledger_details"
            cmd.Parameters.Add("@journal_id", journal_id)
            ' With no stored lines the procedure receives 0 instead of a list.
            If IsNothing(old_trans) Then
                cmd.Parameters.Add("@journal_tran_id", 0)
            Else
                cmd.Parameters.Add("@journal_tran_id", old_trans)
            End If

            cmd.ExecuteNonQuery()

        Catch ex As Exception
            myTrans.Rollback()
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Returns the size of the imbalance in rate-weighted terms. For example, a debit of 100 at
    ''' rate 1.5 gives 150 and a credit of 140 at rate 1 gives 140, so diff is -10 and the function
    ''' returns 10. After an error it shows the message and returns 0.
    ''' </summary>
    Public Function get_diff_amount() As Decimal
        Dim diff As Decimal
        Dim credit_total As Decimal
        Dim debit_total As Decimal
        Try
            For Each dr As DataRow In dst.Tables("details").Rows
                ' A missing amount or rate counts as 0, so a line without a rate adds nothing to
                ' either total.
                debit_total = debit_total + (IsNull(dr("debit_amt"), 0) * IsNull(dr("currency_rate"), 0))
                credit_total = credit_total + (IsNull(dr("credit_amt"), 0) * IsNull(dr("currency_rate"), 0))
            Next
            diff = credit_total - debit_total
            If diff >= 0 Then
                Return diff
            Else
                Return (diff * -1)
            End If

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try

    End Function


    ''' <summary>
    ''' Uses the same weighting as get_diff_amount but requires exact equality. An empty details
    ''' table gives 0 = 0 and passes, and an error returns False.
    ''' </summary>
    Public Function check_total() As Boolean
        Dim credit_total As Decimal
        Dim debit_total As Decimal
        Try
            For Each dr As DataRow In dst.Tables("details").Rows
                debit_total = debit_total + (IsNull(dr("debit_amt"), 0) * IsNull(dr("currency_rate"), 0))
                credit_total = credit_total + (IsNull(dr("credit_amt"), 0) * IsNull(dr("currency_rate"), 0))
            Next
            If credit_total = debit_total Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try

    End Function

End Class
