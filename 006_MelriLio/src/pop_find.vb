' A lookup dialog that loads rows from one table into a grid, filters them as the user types by a
' column the user picks, and hands back the chosen row. The caller runs Find first. Find stores
' the base query, the extra condition and the sort in fields, and the text-change handler reuses
' them for every filtered query. When the form is shown, one toggle-style radio button is built
' per column spec, and its Tag names the column to search. A double-click, Enter or the select
' button stores the current row in DataGridRow and closes the dialog with OK.
Imports System.Data.SqlClient
Public Class pop_find
    Public Sort As String
    Public Table As String
    Public row2 As String
    Public row1 As String

    Private CurrentSql As String

    ''' <summary>
    ''' Holds the extra condition already wrapped as " and ... " (or empty), ready to follow the
    ''' like clause in each filtered query.
    ''' </summary>
    Private Exp As String = " "
    Public DataGridRow As New DataGridViewRow
    Public Columns() As String
    Public dst As New DataSet
    Public Column As Integer = 0

    ''' <summary>
    ''' The sql argument is the select part only, since " from " plus the table is appended to it.
    ''' Row needs at least two entries because Row(0) and Row(1) are read; with fewer, the error is
    ''' caught and shown in a message box. Each entry is "column" or "column:header".
    ''' </summary>
    Function Find(sql As String, ByVal TableName As String, ByVal Exp As String _
                  , ByVal Sort As String, ByVal Column As Integer, ByVal ParamArray Row() As String) As DataSet
        If Me.DesignMode Then Exit Function
        Connect = conn.Get_Connection
        Columns = Row
        Try
            Table = TableName
            Me.Column = Column
            row1 = Row(0)
            row2 = Row(1)
            If Exp = "" Then
                Me.Exp = ""
            Else
                Me.Exp = " and " & Exp & " "
            End If

            ' A bare " order by " with no column after it counts as no sorting, both for this load
            ' and for the later filters.
            If Sort = " order by " Then
                Me.Sort = ""
                Sort = ""
            Else
                Me.Sort = Sort
            End If
            ' CurrentSql is kept without the sort so the filter can put its where clause before
            ' the stored Sort.
            CurrentSql = sql + " from " + TableName
            Dim Command As New SqlCommand(CurrentSql + Sort, Connect)
            Dim DataAdapter As New SqlDataAdapter(Command)
            Dim DataSet As New DataSet
            DataAdapter.Fill(DataSet, TableName)
            dst = DataSet
            DataGridView1.DataMember = TableName
            DataGridView1.DataSource = DataSet


        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Function
    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        Button2_Click(sender, New System.EventArgs)
    End Sub
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_cancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
    Enum Search
        Begin
        Midle
        Last
    End Enum
    ''' <summary>
    ''' Picks the like pattern. For the text "ab", Begin matches 'ab%', Midle matches '%ab%' and
    ''' Last matches '%ab'.
    ''' </summary>
    Function GetSearch() As Search
        If rb.Checked Then
            Return pop_find.Search.Begin
        ElseIf rm.Checked Then
            Return pop_find.Search.Midle
        ElseIf re.Checked Then
            Return pop_find.Search.Last
        End If
    End Function

    ''' <summary>
    ''' Returns the Tag of the first checked button, which is the column name taken from its spec in
    ''' the Shown handler.
    ''' </summary>
    Function GetRow() As String

        For Each c As RadioButton In FlowLayoutPanel1.Controls
            If c.Checked Then Return c.Tag
        Next
    End Function
    Friend WithEvents RR As RadioButton
    Private Sub rr_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rb.CheckedChanged, re.CheckedChanged, rm.CheckedChanged, RR.CheckedChanged
        On Error Resume Next
        ' Table stays Nothing until Find has run, so no query is tried before then.
        If IsNothing(Table) Then Exit Sub
        TXTFIND_TextChanged(sender, New System.EventArgs)
        TXTFIND.Focus()
    End Sub

    Private Sub TXTFIND_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TXTFIND.TextChanged
        Dim sql As String = ""
        Try
            Select Case GetSearch()
                Case Search.Begin
                    ' Only the typed text goes in as the @find parameter. The column, Exp and Sort
                    ' are joined into the SQL text. For example, with "select id, name from
                    ' items", the column name and Exp " and active=1 ", this gives "... where name
                    ' like @find + '%' and active=1 " followed by the sort.
                    sql = New String(CurrentSql & " where " & GetRow() & " like @find + " &
                                     "'%'")
                    sql &= Exp & Sort
                Case Search.Midle
                    sql = New String(CurrentSql & " where " & GetRow() &
                                     " like '%' + @find + '%'")
                    sql &= Exp & Sort

                Case Search.Last
                    sql = New String(CurrentSql & " where " & GetRow() &
                                     " like '%' + @find")
                    sql &= Exp & Sort

            End Select

            Dim commandFIND As New SqlCommand(sql, Connect)
            commandFIND.Parameters.AddWithValue("@find", TXTFIND.Text)
            Dim adtFIND As New SqlDataAdapter
            adtFIND.SelectCommand = commandFIND
            Dim dt As New DataSet
            adtFIND.Fill(dt, Table)

            ' The source first: Mono's grid drops its DataMember when the source changes after it.
            DataGridView1.DataSource = dt
            DataGridView1.DataMember = Table

            DataGridView1.RowHeadersVisible = False
            DataGridView1.ColumnHeadersHeight = 40
            DataGridView1.ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Sunken

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_select.Click
        ' Without a current row the dialog stays open.
        If Not IsNothing(DataGridView1) AndAlso Not IsNothing(DataGridView1.CurrentRow) Then
            DataGridRow = DataGridView1.CurrentRow
            DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub
    Private Sub pop_find_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then Button2_Click(sender, New System.EventArgs)

    End Sub

    Private Sub pop_find_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Me.DesignMode Then Exit Sub
        Connect = conn.Get_Connection
    End Sub

    Private Sub pop_find_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try

            TXTFIND.Text = ""
            If Me.DesignMode Then Exit Sub
            If IsNothing(Columns) Then Exit Sub
            For i As Integer = 0 To Columns.Length - 1

                Dim RR As New RadioButton
                RR.Appearance = Appearance.Button
                RR.AutoSize = False
                RR.Width = 110
                RR.Height = 30

                ' A spec such as "code:Item code" gives Tag "code" and Text "Item code", and it
                ' renames that grid column's header. The grid column must therefore already exist
                ' from Find's select.
                Dim column_parts As String() = Columns(i).Split(":")
                If column_parts.Length > 1 Then
                    RR.Text = column_parts(1)
                    RR.Tag = column_parts(0)
                    DataGridView1.Columns(column_parts(0)).HeaderText = column_parts(1)
                Else
                    RR.Text = column_parts(0)
                    RR.Tag = column_parts(0)
                    DataGridView1.Columns(column_parts(0)).HeaderText = column_parts(0)


                End If
                RR.TextAlign = ContentAlignment.MiddleCenter
                FlowLayoutPanel1.Controls.Add(RR)

                ' These buttons are created at run time, so they need AddHandler. The Handles
                ' clause only covers the designer buttons and the RR field.
                AddHandler RR.CheckedChanged, AddressOf rr_CheckedChanged

            Next i
            ' Checking the first button raises rr_CheckedChanged, which runs an initial filter
            ' with the empty text. With Begin, that is like '%', so it matches every non-null
            ' value in the column.
            CType((FlowLayoutPanel1.Controls(0)), RadioButton).Checked = True


        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub

    Public Sub DataGridView1_SelectionChanged(sender As Object, e As EventArgs) Handles DataGridView1.SelectionChanged
    End Sub
End Class
