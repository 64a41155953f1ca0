' A Windows form that first backs up the SQL Server database to a timestamped .bak file and then
' deletes sales and operational rows for a chosen date range, optionally only for ticked payment
' methods. On load it fills one checked list from GetTableTitles and another with payment methods
' read from sys_branch_payment_type_master. Button1 runs PerformBackupAndDelete. It runs RunBackup
' on a worker task, and only if that succeeds does it build the ordered delete list with
' GenerateQueries from the menuSystem and systemSales checkboxes. It then runs those deletes in
' order on one connection off the UI thread, reporting to RichTextBox1 and ProgressBar1. Backup
' and delete both build their connection from the servername, databasename, userid and password
' fields of con.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Threading.Tasks

Public Class frm_initializing_data

    ''' <summary>
    ''' Each value equals the matching key in GetTableTitles (1 to 22), and each member name is the
    ''' table name itself, so Enum.GetName turns an id into a table name; for example 4 gives
    ''' "pos_job_order_tran".
    ''' </summary>
    Public Enum TableList
        pos_job_order_book = 1
        pos_job_order_car_no_list = 2
        pos_job_order_master = 3
        pos_job_order_tran = 4
        pos_job_order_modifiers = 5
        sys_call_centre_order_status_details = 6
        pos_job_order_payment = 7
        pos_job_order_payment_employee = 8
        pos_job_order_payment_supplier = 9
        pos_job_order_payment_customer = 10
        pos_open_drawer_master = 11
        pos_open_drawer_details = 12
        pos_shift_master = 13
        pos_job_order_tran_ingrediants = 14
        pos_open_drawer_details_payment_type = 15
        pos_open_drawer_summary_payment_type = 16
        sys_call_history_master = 17
        pos_book_master = 18
        pos_drawer_summary = 19
        pos_cash_trans = 20
        pos_delivery_master_orders = 21
        pos_kds_tran_status = 22
    End Enum

    ''' <summary>
    ''' Builds a new dictionary on each call; its keys pair with the TableList values and its titles
    ''' are what the table list shows.
    ''' </summary>
    Public Function GetTableTitles() As Dictionary(Of Integer, String)
        Return New Dictionary(Of Integer, String) From {
        {1, "Job Order Book"},
        {2, "Car Number List"},
        {3, "Job Order Master"},
        {4, "Job Order Transactions"},
        {5, "Job Order Modifiers"},
        {6, "Call Centre Order Status"},
        {7, "Job Order Payments"},
        {8, "Payment Employee Details"},
        {9, "Payment Supplier Details"},
        {10, "Payment Customer Details"},
        {11, "Drawer Master"},
        {12, "Drawer Details"},
        {13, "Shift Master"},
        {14, "Transaction Ingredients"},
        {15, "Drawer Payment Types"},
        {16, "Drawer Summary Payment Types"},
        {17, "Call History"},
        {18, "Book Master"},
        {19, "Drawer Summary"},
        {20, "Cash Transactions"},
        {21, "Delivery Master Orders"},
        {22, "KDS Transaction Status"}
    }
    End Function

    Private Sub frm_initializing_data_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Typed as Object so that Key and Value are read late-bound from each KeyValuePair in the
        ' loop below.
        Dim tableTitles As Object = GetTableTitles()

        For Each table As Object In tableTitles
            ' Each item is an anonymous object; DisplayMember "Value" shows the title, and the Key
            ' stays on the item so code reading CheckedItems can get the id back.
            CheckedListBoxTables.Items.Add(New With {.Key = table.Key, .Value = table.Value})
        Next

        CheckedListBoxTables.DisplayMember = "Value"
        CheckedListBoxTables.ValueMember = "Key"
        CheckedListBoxTables.Font = New Font("Arial", 15)
        CheckedListBoxTables.ItemHeight = 45 ' Adjust the item height for larger font

        ' Load payment methods
        CheckedListBoxPaymentMethods.Font = New Font("Arial", 15)
        CheckedListBoxPaymentMethods.ItemHeight = 45 ' Adjust the item height for larger font
        ' Payment items are added as plain "id - name" strings, which is the format
        ' GetSelectedPaymentMethodIds splits.
        LoadPaymentMethods()
    End Sub

    Private Function GetSelectedTables() As List(Of Integer)
        Dim selectedIds As New List(Of Integer)
        For Each item As Object In CheckedListBoxTables.CheckedItems
            Dim tableId As Integer = item.Key ' Retrieve the id from the key of the checked item
            selectedIds.Add(tableId)
        Next
        Return selectedIds
    End Function

    ''' <summary>
    ''' Only server, database, user and password are set, so the connection uses SQL Server login
    ''' authentication with the builder's defaults for everything else.
    ''' </summary>
    Public Function getCOnnectionstring() As String
        Return (New SqlConnectionStringBuilder With {.DataSource = con.servername, .InitialCatalog = con.databasename, .Password = con.password, .UserID = con.userid}).ConnectionString
    End Function

    Private Sub btnBackup_Click(sender As Object, e As EventArgs) Handles btnBackup.Click
        ' Define the backup directory and file name
        Dim backupDirectory As String = "C:\Backup\"
        ' BACKUP DATABASE writes the file from the SQL Server service, so the path is resolved on
        ' the server's host; this call creates the directory on the machine running the form.
        If Not Directory.Exists(backupDirectory) Then
            Directory.CreateDirectory(backupDirectory)
        End If

        ' The stamp has one-second precision (yyyyMMdd_HHmmss), so two backups started in the same
        ' second get the same file name, and WITH INIT in RunBackup then overwrites the earlier
        ' file.
        Dim backupFileName As String = $"{con.databasename}_Backup_{DateTime.Now:yyyyMMdd_HHmmss}.bak"
        Dim backupFilePath As String = Path.Combine(backupDirectory, backupFileName)

        ' Call the backup function
        BackupDatabase(getCOnnectionstring, con.databasename, backupFilePath)
    End Sub

    ''' <summary>
    ''' Shows any failure in a message box instead of passing it up; nothing is shown on success.
    ''' </summary>
    Public Sub BackupDatabase(connectionString As String, databaseName As String, backupFilePath As String)
        Try
            RunBackup(connectionString, databaseName, backupFilePath)
        Catch ex As Exception
            ' Handle any errors that occur during backup
            MessageBox.Show($"An error occurred during backup: {ex.Message}", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Opens its own connection. FORMAT and INIT make each run write a fresh media set at the path
    ''' instead of appending to an existing file.
    ''' </summary>
    Private Sub RunBackup(connectionString As String, databaseName As String, backupFilePath As String)
        ' Open the connection
        Using conn As New SqlConnection(connectionString)
            conn.Open()

            ' Create the SQL command for backup
            Dim commandText As String = "BACKUP DATABASE @DatabaseName TO DISK = @BackupFilePath WITH FORMAT, INIT, NAME = 'Database Full Backup';"

            ' Execute the backup command
            Using cmd As New SqlCommand(commandText, conn)
                ' Database name and path go in as parameters rather than being concatenated into
                ' the statement text.
                cmd.Parameters.AddWithValue("@DatabaseName", databaseName)
                cmd.Parameters.AddWithValue("@BackupFilePath", backupFilePath)
                ' Zero lets the command wait without a time limit, since a full backup can take
                ' longer than the default command timeout.
                cmd.CommandTimeout = 0
                cmd.ExecuteNonQuery()
            End Using

        End Using
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' PerformBackupAndDelete is Async Sub, so this handler returns at its first Await while
        ' the work goes on.
        PerformBackupAndDelete()
    End Sub

    Function GetTableNameById(tableId As Integer) As String
        Dim tableName As String = [Enum].GetName(GetType(TableList), tableId)
        If String.IsNullOrEmpty(tableName) Then
            Throw New Exception($"Invalid table ID: {tableId}")
        End If
        Return tableName
    End Function

    Private Sub AppendToRichTextBox(message As String)
        ' Called from both the UI thread and worker lambdas; each message is preceded by a line
        ' break, so after the box is cleared its first line is blank.
        If RichTextBox1.InvokeRequired Then
            RichTextBox1.Invoke(Sub()
                                    RichTextBox1.AppendText(vbCrLf & message)
                                End Sub)
        Else
            RichTextBox1.AppendText(vbCrLf & message)
        End If
    End Sub

    ''' <summary>
    ''' Returns delete statements in the order they must run. Orphan-cleanup statements compare
    ''' concatenated keys against parent tables and have no date filter, so each one removes
    ''' parentless child rows of any date and must come after its parent's delete. Only the first
    ''' payment statement carries the payment filter.
    ''' </summary>
    Private Function GenerateQueries(paymentMethods As List(Of String)) As List(Of String)
        ' Dates go out as date-only text. Columns wrapped in CAST(... AS DATE) match the whole
        ' last day. sales_date and pos_shift_date are cast the same way, so they also match
        ' the whole last day.
        Dim fromDate As String = DateTimePickerFrom.Value.ToString("yyyy-MM-dd")
        Dim toDate As String = DateTimePickerTo.Value.ToString("yyyy-MM-dd")
        ' Stays empty when no payment method is ticked, so payments of every method in the range
        ' are deleted.
        Dim paymentFilter As String = ""
        If paymentMethods.Count > 0 Then
            ' Uses the indexed Select overload to make placeholders; for example, three ticked
            ' methods give " AND branch_payment_type_id IN
            ' (@PaymentMethod0,@PaymentMethod1,@PaymentMethod2)". PerformBackupAndDelete binds
            ' values under the same names by position.
            paymentFilter = " AND branch_payment_type_id IN (" & String.Join(",", paymentMethods.Select(Function(m, i) $"@PaymentMethod{i}")) & ")"
        End If
        Dim queries As New List(Of String)

        ' These seven deletes empty whole inventory item tables with no date or payment filter and
        ' run before any sales deletes; the checkbox only stays ticked after the password check in
        ' its CheckedChanged handler.
        If menuSystem.Checked Then
            ' Append menuSystem-related queries
            queries.Add("delete From inv_barcode_master;")
            queries.Add("delete From inv_item_master;")
            queries.Add("delete From inv_item_master_cost;")
            queries.Add("delete From inv_item_master_specifications;")
            queries.Add("delete From inv_item_on_hand;")
            queries.Add("delete From inv_item_price_list;")
            queries.Add("delete From inv_item_master_assembly;")
        End If

        ' Payments are deleted first by date and by any ticked payment methods. Order masters of the same dates are then removed when
        ' no payment row with the same job_order_id and branch_master_id remains, and tran rows
        ' when their order master is gone; an order of another date is kept.
        If systemSales.Checked Then
            ' Append systemSales-related queries
            queries.AddRange(New String() {
            $"DELETE FROM pos_job_order_payment WHERE CAST(sales_date AS DATE) BETWEEN CONVERT(datetime, '{fromDate}') AND CONVERT(datetime, '{toDate}'){paymentFilter};",
            $"DELETE FROM pos_job_order_master WHERE CAST(sales_date AS DATE) BETWEEN CONVERT(datetime, '{fromDate}') AND CONVERT(datetime, '{toDate}') AND (job_order_id + '-' + branch_master_id) NOT IN (SELECT job_order_id + '-' + branch_master_id FROM pos_job_order_payment)",
             "DELETE FROM pos_job_order_tran WHERE (job_order_id + '-' + branch_master_id) NOT IN (SELECT job_order_id + '-' + branch_master_id FROM pos_job_order_master)",
            "DELETE FROM pos_job_order_modifiers WHERE (job_order_tran_id + '-' + job_order_id + '-' + job_order_tran_id) NOT IN (SELECT (job_order_tran_id + '-' + job_order_id + '-' + job_order_tran_id) FROM pos_job_order_tran)",
            "DELETE FROM pos_job_order_payment_employee WHERE (branch_master_id + '-' + job_order_id + '-' + job_payment_id) NOT IN (SELECT branch_master_id + '-' + job_order_id + '-' + job_payment_id FROM pos_job_order_payment)",
            "DELETE FROM pos_job_order_payment_supplier WHERE (job_order_id + '-' + job_payment_id) NOT IN (SELECT job_order_id + '-' + job_payment_id FROM pos_job_order_payment)",
            "DELETE FROM pos_job_order_payment_customer WHERE (branch_master_id + '-' + job_order_id + '-' + job_payment_id) NOT IN (SELECT branch_master_id + '-' + job_order_id + '-' + job_payment_id FROM pos_job_order_payment)",
            $"DELETE FROM pos_job_order_book WHERE CAST(create_Date AS DATE) BETWEEN CONVERT(datetime, '{fromDate}') AND CONVERT(datetime, '{toDate}')",
            $"DELETE FROM pos_job_order_car_no_list WHERE CAST(stamp_date AS DATE) BETWEEN CONVERT(datetime, '{fromDate}') AND CONVERT(datetime, '{toDate}')",
            $"DELETE FROM sys_call_centre_order_status_details WHERE CAST(status_time AS DATE) BETWEEN CONVERT(datetime, '{fromDate}') AND CONVERT(datetime, '{toDate}')",
            $"DELETE FROM pos_shift_master WHERE CAST(pos_shift_date AS DATE) BETWEEN CONVERT(datetime, '{fromDate}') AND CONVERT(datetime, '{toDate}')",
            "DELETE FROM pos_open_drawer_details WHERE (open_drawer_master_id + '-' + branch_master_id) NOT IN (SELECT open_drawer_master_id + '-' + branch_master_id FROM pos_open_drawer_master)",
            "DELETE FROM pos_job_order_tran_ingrediants WHERE (job_order_id + '-' + job_order_tran_id) NOT IN (SELECT job_order_id + '-' + job_order_tran_id FROM pos_job_order_tran)",
            "DELETE FROM pos_open_drawer_details_payment_type WHERE (open_drawer_master_id + '-' + branch_master_id) NOT IN (SELECT open_drawer_master_id + '-' + branch_master_id FROM pos_open_drawer_master)",
            "DELETE FROM pos_open_drawer_summary_payment_type WHERE (open_drawer_master_id + '-' + branch_master_id) NOT IN (SELECT open_drawer_master_id + '-' + branch_master_id FROM pos_open_drawer_master)",
            $"DELETE FROM sys_call_history_master WHERE CAST(create_date AS DATE) BETWEEN CONVERT(datetime, '{fromDate}') AND CONVERT(datetime, '{toDate}')",
            $"DELETE FROM pos_book_master WHERE CAST(modifiy_date AS DATE) BETWEEN CONVERT(datetime, '{fromDate}') AND CONVERT(datetime, '{toDate}')",
            "DELETE FROM pos_drawer_summary WHERE (branch_master_id + '-' + pos_shift_id) NOT IN (SELECT branch_master_id + '-' + pos_shift_id FROM pos_shift_master)",
            $"DELETE FROM pos_cash_trans WHERE CAST(sales_date AS DATE) BETWEEN CONVERT(datetime, '{fromDate}') AND CONVERT(datetime, '{toDate}')",
            "DELETE FROM pos_delivery_master_orders WHERE (pos_shift_id + '-' + shift_branch_master_id) NOT IN (SELECT pos_shift_id + '-' + branch_master_id FROM pos_shift_master)",
            $"DELETE FROM pos_kds_tran_status WHERE CAST(modifiy_date AS DATE) BETWEEN CONVERT(datetime, '{fromDate}') AND CONVERT(datetime, '{toDate}')"
            }
            )
        End If

        ' An empty list, when neither checkbox is ticked, is how PerformBackupAndDelete knows
        ' there is nothing to delete.
        Return queries
    End Function

    Private Sub DeleteData(connectionString As String, tableName As String, fromDate As DateTime, toDate As DateTime, paymentMethods As List(Of String))
        Using conn As New SqlConnection(connectionString)
            conn.Open()

            Dim escapedTableName As String = $"[{tableName}]"

            Dim commandText As String = $"DELETE FROM {escapedTableName} WHERE CAST(sales_date AS DATE) BETWEEN @FromDate AND @ToDate"

            If paymentMethods.Count > 0 Then
                Dim parameterNames As New List(Of String)
                For i As Integer = 0 To paymentMethods.Count - 1
                    parameterNames.Add($"@PaymentMethod{i}")
                Next
                commandText &= $" AND branch_payment_type_id IN ({String.Join(",", parameterNames)})"
            End If
            Using cmd As New SqlCommand(commandText, conn)
                cmd.Parameters.AddWithValue("@FromDate", fromDate)
                cmd.Parameters.AddWithValue("@ToDate", toDate)
                For i As Integer = 0 To paymentMethods.Count - 1
                    cmd.Parameters.AddWithValue($"@PaymentMethod{i}", paymentMethods(i))
                Next

                Try
                    cmd.ExecuteNonQuery()
                Catch ex As SqlException
                    MessageBox.Show($"SQL Error for table {tableName}: {ex.Message}", "SQL Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End Using

        End Using
    End Sub

    ''' <summary>
    ''' Keeps the text before the first hyphen, so "3 - Cash" gives "3"; ids stay strings and are
    ''' bound as string parameters.
    ''' </summary>
    Private Function GetSelectedPaymentMethodIds() As List(Of String)
        Dim selectedIds As New List(Of String)
        For Each item As Object In CheckedListBoxPaymentMethods.CheckedItems
            ' Extract only the ID part (before the hyphen)
            Dim paymentMethodId As String = item.ToString().Split("-"c)(0).Trim()
            selectedIds.Add(paymentMethodId)
        Next
        Return selectedIds
    End Function

    Private Sub LoadPaymentMethods()
        Dim paymentMethodsQuery As String = "SELECT branch_payment_type_id, branch_payment_type_en_name FROM dbo.sys_branch_payment_type_master"
        ' No Open is called here, so ExecuteReader needs the connection from Get_Connection to be
        ' open already; if it is not, the exception is caught below and shown.
        Dim conn As SqlConnection = Get_Connection()
        ' Disposing conn at End Using closes it whether the read succeeded or failed.
        Using conn
            Try
                Using cmd As New SqlCommand(paymentMethodsQuery, conn)
                    Using reader As SqlDataReader = cmd.ExecuteReader()
                        While reader.Read()
                            ' Items are added in the order the query returns them, which has no
                            ' ORDER BY.
                            CheckedListBoxPaymentMethods.Items.Add($"{reader("branch_payment_type_id")} - {reader("branch_payment_type_en_name")}")
                        End While
                    End Using
                End Using
            Catch ex As Exception
                MessageBox.Show("Error loading payment methods: " & ex.Message)
            End Try
        End Using
    End Sub

    Public Sub SelectAllTables(selectAll As Boolean)
        For i As Integer = 0 To CheckedListBoxTables.Items.Count - 1
            CheckedListBoxTables.SetItemChecked(i, selectAll)
        Next
    End Sub

    Private Sub CheckBox8_CheckedChanged(sender As Object, e As EventArgs) Handles systemSales.CheckedChanged
    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        ' Applies the checkbox state to every payment item; unticking it clears them all, which
        ' makes the delete cover every payment method.
        Dim selectAll As Boolean = CheckBox1.Checked
        For i As Integer = 0 To CheckedListBoxPaymentMethods.Items.Count - 1
            CheckedListBoxPaymentMethods.SetItemChecked(i, selectAll)
        Next
    End Sub

    Private Sub CheckBox2_CheckedChanged(sender As Object, e As EventArgs) Handles menuSystem.CheckedChanged
        If menuSystem.Checked Then
            ' Runs only when the box is being ticked, so unticking needs no password.
            Dim enteredPassword As String = InputBox("Enter your password:", "Password Required")

            ' Check if the entered password is correct
            If String.Equals(enteredPassword, Configuration.ConfigurationManager.AppSettings("initializing_data_password")) Then
                MessageBox.Show("Access Granted.", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                ' Setting Checked to False below raises CheckedChanged again, but that pass does
                ' nothing because Checked is then False.
                MessageBox.Show("Incorrect password. Access Denied.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ' Uncheck the checkbox if the password is incorrect
                menuSystem.Checked = False
            End If
        End If
    End Sub

    Private Sub Button2_Click_1(sender As Object, e As EventArgs) Handles Button2.Click
        ' Closing the form does not stop a delete task that is already running.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs in two stages: the backup first, and then the deletes only if the backup did not throw.
    ''' Each stage catches its own exceptions, because an Async Sub has no caller to pass them to.
    ''' </summary>
    Private Async Sub PerformBackupAndDelete()
        RichTextBox1.Text = ""
        ' Backup
        Dim backupDirectory As String = "C:\Backup\"
        If Not Directory.Exists(backupDirectory) Then
            Directory.CreateDirectory(backupDirectory)
            AppendToRichTextBox("Backup directory created.")
        Else
            AppendToRichTextBox("Backup directory already exists.")
        End If

        ' Uses the same naming scheme as btnBackup_Click, so both buttons write to the same folder
        ' and pattern.
        Dim backupFileName As String = $"{con.databasename}_Backup_{DateTime.Now:yyyyMMdd_HHmmss}.bak"
        Dim backupFilePath As String = Path.Combine(backupDirectory, backupFileName)
        AppendToRichTextBox($"Generated backup file name: {backupFileName}")

        ' Read on the UI thread and captured by the worker lambda.
        Dim connectionString As String = getCOnnectionstring()
        Dim databaseName As String = con.databasename
        ProgressBar1.Value = 0
        ' Marquee because the backup reports no progress; the Finally below restores Blocks style.
        ProgressBar1.Style = ProgressBarStyle.Marquee
        AppendToRichTextBox("Starting database backup process...")

        Try
            ' After the Await the method resumes on the UI thread, so the calls that follow touch
            ' controls directly.
            Await Task.Run(Sub() RunBackup(connectionString, databaseName, backupFilePath))
            AppendToRichTextBox($"Backup completed successfully at {backupFilePath}.")
            MessageBox.Show($"Backup completed successfully. in to path {backupFilePath}", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            AppendToRichTextBox($"Error during backup: {ex.Message}")
            MessageBox.Show($"An error occurred during backup: {ex.Message}", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Leaving here means no delete runs without a successful backup; the Finally still
            ' resets the progress bar.
            Return
        Finally
            ProgressBar1.Style = ProgressBarStyle.Blocks
        End Try

        ' Delete
        Dim selectedPaymentMethodIds As List(Of String) = GetSelectedPaymentMethodIds()

        ' Generate queries based on user selections
        Dim queries As List(Of String) = GenerateQueries(selectedPaymentMethodIds)

        Dim totalQueries As Integer = queries.Count
        ' Zero when neither menuSystem nor systemSales is ticked.
        If totalQueries = 0 Then
            AppendToRichTextBox("No queries to execute.")
            MessageBox.Show("No queries to execute.", "Info", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        ' Used only for the log line; the queries already hold the dates as text from
        ' GenerateQueries.
        Dim fromDate As DateTime = DateTimePickerFrom.Value
        Dim toDate As DateTime = DateTimePickerTo.Value

        AppendToRichTextBox($"Executing queries from {fromDate} to {toDate}...")
        ProgressBar1.Value = 0
        ' One step per statement: systemSales alone gives 21 statements, and menuSystem plus
        ' systemSales gives 28.
        ProgressBar1.Maximum = totalQueries
        Try
            ' The loop runs on a thread pool thread, so every control update inside goes through
            ' Invoke.
            Await Task.Run(
            Sub()
                ' Open a single connection
                Using conn As New SqlConnection(connectionString)
                    ' One connection and no transaction: each DELETE commits as it runs, and an
                    ' exception stops the loop, leaving the earlier statements applied.
                    conn.Open()
                    Invoke(Sub() AppendToRichTextBox("Database connection opened."))

                    ' Execute each query sequentially
                    For Each commandText As String In queries
                        Using cmd As New SqlCommand(commandText, conn)
                            ' Every statement gets all payment parameters, including statements
                            ' with no placeholders; the names match GenerateQueries by index.
                            For i As Integer = 0 To selectedPaymentMethodIds.Count - 1
                                cmd.Parameters.AddWithValue($"@PaymentMethod{i}", selectedPaymentMethodIds(i))
                            Next
                            ' No CommandTimeout is set, so each delete uses the SqlCommand default
                            ' of 30 seconds.
                            cmd.ExecuteNonQuery()
                            Invoke(Sub() AppendToRichTextBox($"Executed query: {commandText}"))
                        End Using

                        ' Update progress bar
                        Invoke(Sub() ProgressBar1.Value += 1)
                    Next

                    ' Close the connection
                    conn.Close()
                    ' The Using block would close the connection anyway; the explicit Close only
                    ' comes before the log message.
                    Invoke(Sub() AppendToRichTextBox("Database connection closed."))
                End Using
            End Sub)
            ' Back on the UI thread; this runs only if every statement succeeded.
            AppendToRichTextBox("Delete process completed successfully.")
            MessageBox.Show("Delete process completed successfully.", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            ' Catches an exception from any statement or from opening the connection; rows deleted
            ' by earlier statements stay deleted.
            AppendToRichTextBox($"Error during delete process: {ex.Message}")
            MessageBox.Show($"An error occurred during delete process: {ex.Message}", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
