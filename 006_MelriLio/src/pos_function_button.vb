' A Windows Forms control that shows the first table of a DataSet as a paged grid of Column_Count
' by Row_Count buttons. Set_DataSource numbers the rows with a rowid column and calls Load_Page,
' which filters the rows from one page's first rowid and copies them into the Item cells.
' Draw_Items then renders every cell into an off-screen bitmap in the style chosen by Browse_Mode,
' and OnPaint copies that bitmap and outlines the hovered and selected cells. Cells are only built
' once OnCreateControl has set Loaded and the control has a positive size. Resizing, or changing
' either grid count, rebuilds them. Mouse movement sets FocusedCell, and a left click sets
' SelectedCell and raises Selected_Item.
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Drawing
Imports System.IO

Public Class pos_function_button
    Inherits System.Windows.Forms.Control
    Public Exception_Function As New List(Of Integer)

    Public In_Design_Mode As Boolean = False

    ''' <summary>
    ''' Set by OnCreateControl; until then Init_Items does nothing, so no cells exist and the mouse
    ''' handlers see zero cell sizes.
    ''' </summary>
    Private Loaded As Boolean = False
    ''' <summary>
    ''' Only Tables(0) is read; it must carry a rowid column, which Set_DataSource adds, for paging
    ''' to work.
    ''' </summary>
    Public dtItems As DataSet
    Private ColumnCount As Integer
    Private RowCount As Integer
    ''' <summary>
    ''' One grid cell: its rectangle, its grid position and the data row currently shown in it.
    ''' Index is its position in Items, and Value is the text drawn in the cell.
    ''' </summary>
    Public Class Item
        Public Index As Integer
        Public Rec As Rectangle
        Public Item_Data As DataRow
        Public Value As String
        Public Location As Point
        Public Column_Index As Integer
        Public Row_Index As Integer
        Public Item_Image As Image
        Public BackColor As Color
        Sub New(ByVal itemIndex As Integer, ByVal img As Image, ByVal loc As Point, ByVal vl As String, ByVal rc As Rectangle, ByVal dt As DataRow, ByVal Columnindx As Integer, ByVal rowindx As Integer, ByVal bc As Color)
            Index = itemIndex
            Rec = rc
            Item_Data = dt
            Value = vl
            Location = loc
            Column_Index = Columnindx
            Row_Index = rowindx
            Item_Image = img
            BackColor = bc
        End Sub
    End Class
    Private _Items As List(Of Item)
    ''' <summary>
    ''' Zero-based page number; Load_Page stores it even when it exits early because the control has
    ''' no size.
    ''' </summary>
    Private pgno As Integer
    ''' <summary>
    ''' Drops the data and cells, then rebuilds empty cells through Init_Items, which only happens
    ''' once the control is loaded and sized.
    ''' </summary>
    Public Sub Clear()
        Items = Nothing
        dtItems = Nothing
        Init_Items()
    End Sub
    ''' <summary>
    ''' Off-screen image holding the rendered cells; OnPaint only copies it, so cell changes show
    ''' only after Draw_Items runs again.
    ''' </summary>
    Private bit As Bitmap
    ''' <summary>
    ''' Cell size in pixels, zero until Init_Items runs; the mouse handlers check for zero before
    ''' dividing by these.
    ''' </summary>
    Private rec_width As Integer
    Private rec_height As Integer
    Public Value_Member As String
    ''' <summary>
    ''' Untyped; when set it overrides every cell's own backcolor in Groups and Items1 mode, and
    ''' passing Nothing to Set_DataSource keeps the earlier value.
    ''' </summary>
    Private BColor
    Private Browse_Mode As Browsmode
    Public Enum Browsmode
        Groups
        Items1
        OrderMode
        Modifiers
        Table_Sections
    End Enum
    Public Property Column_Count() As Integer
        Get
            Return ColumnCount
        End Get
        Set(ByVal value As Integer)
            ' Rebuilding the cells leaves them empty; Load_Page or ResetControl must run
            ' afterwards to show data again.
            ColumnCount = value
            Init_Items()
        End Set
    End Property
    Public Property Row_Count() As Integer
        Get
            Return RowCount
        End Get
        Set(ByVal value As Integer)
            RowCount = value
            Init_Items()
        End Set
    End Property
    Public Property Items() As List(Of Item)
        Get
            Return _Items
        End Get
        Set(ByVal value As List(Of Item))
            _Items = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the index of the last page, not a count. For example, 25 rows with 3 by 4 cells (12
    ''' per page) gives (25 - 1) \ 12 = 2, so the pages are 0, 1 and 2.
    ''' </summary>
    Public Function Total_Page() As Integer
        If Not IsNothing(dtItems) Then
            Return (dtItems.Tables(0).Rows.Count - 1) \ Item_Count_Per_Page
        End If
        Return 0
    End Function
    ''' <summary>
    ''' Each row is numbered 0, 1, 2 and so on in its current order, and the first page is loaded.
    ''' If the DataSet has no tables, only the mode, color and value member are stored.
    ''' </summary>
    Public Sub Set_DataSource(ByVal dt_items As DataSet, ByVal ValueMember As String, ByVal BcColor As Object, ByVal mode As Browsmode)
        Try
            Dim i As Integer
            Browse_Mode = mode
            If Not IsNothing(BcColor) Then
                BColor = BcColor
            End If

            Value_Member = ValueMember
            If dt_items.Tables.Count = 0 Then Exit Sub
            If Not dt_items.Tables(0).Columns.Contains("rowid") Then
                dt_items.Tables(0).Columns.Add("rowid", GetType(Int32))
                ' AcceptChanges commits the new column and the numbering so the rows are not left
                ' marked as modified.
                dt_items.AcceptChanges()
            End If

            For Each rw As DataRow In dt_items.Tables(0).Rows
                rw("rowid") = i
                i += 1
            Next
            dt_items.AcceptChanges()

            dtItems = dt_items
            Load_Page(0)
        Catch ex As Exception
            MsgBox(ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' Out-of-range values wrap around. With a last page of 2, setting 3 loads page 0 and setting
    ''' -1 loads page 2.
    ''' </summary>
    Public Property Page_No() As Integer
        Get
            Return pgno
        End Get
        Set(ByVal value As Integer)
            Select Case value
                Case Is < 0
                    value = Total_Page()
                Case Is > Total_Page()
                    value = 0
            End Select
            Load_Page(value)
        End Set
    End Property
    ''' <summary>
    ''' Clears the hover and selection, then fills each cell with the next row from the page's
    ''' filtered view. Cells past the last row get no data and no text. In Groups mode the first
    ''' cell is then selected if it holds a row.
    ''' </summary>
    Public Sub Load_Page(ByVal pgno As Integer)
        Try
            Me.pgno = pgno
            SelectedCell = Nothing
            FocusedCell = Nothing
            If Height <= 0 OrElse Width <= 0 Then
                Exit Sub
            End If
            String_Format.Alignment = StringAlignment.Center
            String_Format.FormatFlags = StringFormatFlags.FitBlackBox
            String_Format.LineAlignment = StringAlignment.Center
            Dim dt As New DataTable
            If Not IsNothing(dtItems) Then
                Dim v As New BindingSource(dtItems, dtItems.Tables(0).TableName)
                ' The filter uses Page_No, stored from the pgno argument above. Rows from that
                ' rowid onward are returned, and the loop below takes only the first
                ' Item_Count_Per_Page of them.
                v.Filter = "rowid>=" & Page_No * Item_Count_Per_Page
                dt = CType(v.List, DataView).ToTable
            End If
            bit = New Bitmap(Width, Height)

            For lp As Integer = 0 To Item_Count_Per_Page - 1
                ' Exits before drawing when Items has not been built yet, so the new page appears
                ' only after Init_Items runs.
                If IsNothing(Items) Then
                    Exit Sub
                End If
                If lp >= dt.Rows.Count Then
                    Items(lp).Item_Data = Nothing
                    Items(lp).Value = Nothing
                Else
                    Items(lp).Item_Data = dt.Rows(lp)
                    ' The cell text is taken from the column named by Value_Member, so that column
                    ' must exist in the table.
                    Items(lp).Value = dt.Rows(lp).Item(Value_Member)
                End If
            Next
            Draw_Items()

            If Browse_Mode = Browsmode.Groups AndAlso Not IsNothing(Items(0).Item_Data) Then
                SelectedCell = Items(0)
            End If
        Catch ex As Exception
            MsgBox(ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' Parses an "A,R,G,B" string such as "255,255,0,0" (opaque red). If parsing fails, the stack
    ''' trace is shown and the default Color value is returned.
    ''' </summary>
    Public Function Get_color(ByVal vl As String) As Color
        Try
            Dim spl As String() = vl.Split(",")
            Return Color.FromArgb(spl(0), spl(1), spl(2), spl(3))
        Catch ex As Exception
            MsgBox(ex.StackTrace)
        End Try
    End Function
    ''' <summary>
    ''' Produces the "A,R,G,B" form that Get_color reads back.
    ''' </summary>
    Public Function Set_Color(ByVal vl As Color) As String
        Return vl.A & "," & vl.R & "," & vl.G & "," & vl.B
    End Function
    Dim String_Format As New StringFormat
    ''' <summary>
    ''' Paints every cell into a new bitmap and calls Refresh so OnPaint shows it. Each cell gets a
    ''' filled background and a gray border. Empty cells keep only those, because the empty string
    ''' draws nothing.
    ''' </summary>
    Public Sub Draw_Items()
        Try
            If Height > 0 AndAlso Width > 0 Then
                String_Format.Alignment = StringAlignment.Center
                String_Format.FormatFlags = StringFormatFlags.FitBlackBox
                String_Format.LineAlignment = StringAlignment.Center

                bit = New Bitmap(Width, Height)

                For lp As Integer = 0 To Item_Count_Per_Page - 1
                    Dim Brush_Back As New SolidBrush(SystemColors.Control)
                    'Draw
                    Select Case Browse_Mode
                        Case Browsmode.Groups, Browsmode.Items1
                            ' A color passed to Set_DataSource takes priority; otherwise the row's
                            ' backcolor column is read as an ARGB integer, with white supplied to
                            ' IsNull as the default.
                            If Not IsNothing(BColor) Then
                                Brush_Back.Color = BColor
                            Else
                                If Not IsNothing(Items(lp).Item_Data) Then
                                    Brush_Back.Color = Color.FromArgb(IsNull(Items(lp).Item_Data.Item("backcolor"), Color.White.ToArgb))
                                End If
                            End If
                            Dim rec As Rectangle = Items(lp).Rec
                            Graphics.FromImage(bit).FillRectangle(Brush_Back, rec)
                            Graphics.FromImage(bit).DrawRectangle(Pens.Gray, rec)
                            If Not IsNothing(Items(lp).Item_Data) Then

                                ' Font name, size and style come from the row's font_name,
                                ' font_size and font_style columns, with Tahoma, 10 and Regular
                                ' supplied to IsNull as defaults.
                                Dim Font As New Font(IsNull(Items(lp).Item_Data.Item("font_name").ToString, "Tahoma").ToString, CSng(IsNull(Items(lp).Item_Data.Item("font_size"), 10)), CType(IsNull(Items(lp).Item_Data.Item("font_style"), FontStyle.Regular), FontStyle))
                                If Not IsNothing(Items(lp).Item_Data) AndAlso Not IsDBNull(Items(lp).Item_Data.Item("img")) Then
                                    ' The img column holds encoded image bytes; a zero-length
                                    ' array is treated as no image.
                                    Dim img As Byte() = Items(lp).Item_Data.Item("img")
                                    If img.Length > 0 Then
                                        Dim ms As New MemoryStream(img, True)
                                        ms.Write(img, 0, img.Length)
                                        Items(lp).Item_Image = New Bitmap(ms)
                                        ' The picture is drawn in the upper part of the cell,
                                        ' inset by 5 pixels. LineAlignment is switched to Far so
                                        ' the text sits at the bottom instead of on top of the
                                        ' image.
                                        Graphics.FromImage(bit).DrawImage(Items(lp).Item_Image, New Rectangle(rec.X + 5, rec.Y + 5, rec.Width - 10, rec.Bottom - 0.3 * rec.Height - 10))
                                        ' String_Format is shared by all cells, so this Far
                                        ' setting carries over to the cells drawn after this one
                                        ' until the next Draw_Items call resets it.
                                        String_Format.LineAlignment = StringAlignment.Far
                                    End If
                                    img = Nothing
                                End If
                                ' Text color comes from the row's forecolor column as an ARGB
                                ' integer, with black supplied to IsNull as the default.
                                Graphics.FromImage(bit).DrawString(Items(lp).Value, Font, New SolidBrush(Color.FromArgb(IsNull(Items(lp).Item_Data.Item("forecolor"), Color.Black.ToArgb))), New Rectangle(rec.X + 2, rec.Y + 2, rec.Width - 4, rec.Height - 4), String_Format)

                            Else
                                Graphics.FromImage(bit).DrawString("", Me.Font, Brushes.Black, rec, String_Format)
                            End If
                        ' Order mode ignores BColor and the row's style columns: it uses the
                        ' system control color, black Tahoma 12, and keeps a 40-pixel strip below
                        ' the image for the text.
                        Case Browsmode.OrderMode
                            Dim rec As Rectangle = Items(lp).Rec

                            Graphics.FromImage(bit).FillRectangle(Brush_Back, rec)
                            Graphics.FromImage(bit).DrawRectangle(Pens.Gray, rec)
                            If Not IsNothing(Items(lp).Item_Data) Then
                                Dim Font As New Font("tahoma", 12, FontStyle.Regular)
                                If Not IsDBNull(Items(lp).Item_Data.Item("img")) Then
                                    Dim img As Byte() = Items(lp).Item_Data.Item("img")
                                    If img.Length > 0 Then
                                        Dim ms As New MemoryStream(img, True)
                                        ms.Write(img, 0, img.Length)
                                        Items(lp).Item_Image = New Bitmap(ms)
                                        Graphics.FromImage(bit).DrawImage(Items(lp).Item_Image, New Rectangle(rec.X + 10, rec.Y + 10, rec.Width - 20, rec.Height - 40))
                                        String_Format.LineAlignment = StringAlignment.Far
                                    End If
                                    img = Nothing
                                End If
                                Graphics.FromImage(bit).DrawString(Items(lp).Value, Font, New SolidBrush(Color.Black), New Rectangle(rec.X + 2, rec.Y + 2, rec.Width - 4, rec.Height - 4), String_Format)

                            Else
                                Graphics.FromImage(bit).DrawString("", Me.Font, Brushes.Black, rec, String_Format)
                            End If

                        ' Modifiers and Table_Sections draw text only, with no image, in Tahoma 11
                        ' and 12 respectively.
                        Case Browsmode.Modifiers
                            Dim rec As Rectangle = Items(lp).Rec

                            Graphics.FromImage(bit).FillRectangle(Brush_Back, rec)
                            Graphics.FromImage(bit).DrawRectangle(Pens.Gray, rec)
                            If Not IsNothing(Items(lp).Item_Data) Then
                                Dim Font As New Font("tahoma", 11, FontStyle.Regular)
                                Graphics.FromImage(bit).DrawString(Items(lp).Value, Font, New SolidBrush(Color.Black), New Rectangle(rec.X + 2, rec.Y + 2, rec.Width - 4, rec.Height - 4), String_Format)
                            Else
                                Graphics.FromImage(bit).DrawString("", Me.Font, Brushes.Black, rec, String_Format)
                            End If
                        Case Browsmode.Table_Sections
                            Dim rec As Rectangle = Items(lp).Rec
                            Graphics.FromImage(bit).FillRectangle(Brush_Back, rec)
                            Graphics.FromImage(bit).DrawRectangle(Pens.Gray, rec)
                            If Not IsNothing(Items(lp).Item_Data) Then
                                Dim Font As New Font("tahoma", 12, FontStyle.Regular)
                                Graphics.FromImage(bit).DrawString(Items(lp).Value, Font, New SolidBrush(Color.Black), New Rectangle(rec.X + 2, rec.Y + 2, rec.Width - 4, rec.Height - 4), String_Format)
                            Else
                                Graphics.FromImage(bit).DrawString("", Me.Font, Brushes.Black, rec, String_Format)
                            End If
                    End Select

                Next
            End If

            Refresh()
        Catch ex As Exception
            MsgBox(ex.StackTrace)
        End Try
    End Sub
    ''' <summary>
    ''' Cells are added column by column, so Items index = column * Row_Count + row. With 3 columns
    ''' and 4 rows, Items(5) is column 1, row 1, and data rows fill down the first column before
    ''' moving right.
    ''' </summary>
    Public Sub Init_Items()
        Try
            If Not Loaded Then
                Exit Sub
            End If
            If Height <= 0 OrElse Width <= 0 Then
                Exit Sub
            End If
            Items = New List(Of Item)
            ' Both divisions are floating point rounded into Integer, so 300 pixels over 4 columns
            ' gives 75-pixel cells. Any pixels left over at the edge belong to no cell.
            rec_width = Width / Column_Count
            rec_height = Height / Row_Count
            For x As Integer = 0 To Column_Count - 1
                For y As Integer = 0 To Row_Count - 1
                    Dim rc As Rectangle = New Rectangle(x * rec_width, y * rec_height, rec_width, rec_height)
                    Items.Add(New Item(Items.Count, Nothing, New Point(rc.X, rc.Y), "", rc, Nothing, x, y, Color.White))
                Next
            Next
            Draw_Items()
        Catch ex As Exception
            MsgBox(ex.StackTrace)
        End Try
    End Sub
    Public ReadOnly Property Item_Count_Per_Page() As Integer
        Get
            Return Column_Count * Row_Count
        End Get
    End Property
    ''' <summary>
    ''' The selection outline is drawn after the hover outline, so the blue selection wins when both
    ''' are on the same cell. Both outlines are inset 2 pixels with the shared 3-pixel pen.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        If Not IsNothing(bit) Then
            e.Graphics.DrawImage(bit, 0, 0)
        End If

        If Not IsNothing(FocusedCell) Then
            pn.Color = Color.LightBlue
            e.Graphics.DrawRectangle(pn, New Rectangle(FocusedCell.Rec.X + 2, FocusedCell.Rec.Y + 2, FocusedCell.Rec.Width - 4, FocusedCell.Rec.Height - 4))
        End If
        If Not IsNothing(SelectedCell) Then
            pn.Alignment = Drawing2D.PenAlignment.Center
            pn.Color = Color.Blue
            e.Graphics.DrawRectangle(pn, New Rectangle(SelectedCell.Rec.X + 2, SelectedCell.Rec.Y + 2, SelectedCell.Rec.Width - 4, SelectedCell.Rec.Height - 4))
        End If
    End Sub
    Dim pn As New Pen(Brushes.Blue, 3)
    Private _FocusedCell As Item
    Public Property FocusedCell() As Item
        Get
            Return _FocusedCell
        End Get
        Set(ByVal value As Item)
            _FocusedCell = value
        End Set
    End Property
    Private _SelectedCell As Item
    Public Property SelectedCell() As Item
        Get
            Return _SelectedCell
        End Get
        Set(ByVal value As Item)
            _SelectedCell = value
        End Set
    End Property

    ''' <summary>
    ''' Losing focus or the mouse leaving the control clears only the hover outline; the selection
    ''' stays.
    ''' </summary>
    Protected Overrides Sub OnLostFocus(ByVal e As System.EventArgs)
        MyBase.OnLostFocus(e)
        FocusedCell = Nothing
        Refresh()
    End Sub
    Protected Overrides Sub OnMouseLeave(ByVal e As System.EventArgs)
        MyBase.OnMouseLeave(e)
        FocusedCell = Nothing
        Refresh()
    End Sub
    Protected Overrides Sub OnMouseMove(ByVal e As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseMove(e)
        If rec_width > 0 AndAlso rec_height > 0 Then
            ' Integer division maps the pointer to a grid position; with 75-pixel cells, X = 160
            ' gives column 2. Outside the grid, Find returns Nothing and the hover is cleared.
            Dim col_index As Integer = e.X \ rec_width
            Dim row_index As Integer = e.Y \ rec_height
            FocusedCell = Items.Find(Function(m) m.Column_Index = col_index AndAlso
                                     m.Row_Index = row_index)

        End If
        Refresh()
    End Sub

    ''' <summary>
    ''' Marks the control as ready and builds the cells. Before this, calls to Init_Items, including
    ''' those from the Column_Count and Row_Count setters, have no effect.
    ''' </summary>
    Protected Overrides Sub OnCreateControl()
        MyBase.OnCreateControl()
        Loaded = True
        ResetControl()
    End Sub
    Public Event Selected_Item(ByVal e As Item)
    Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseDown(e)
        Select Case e.Button
            Case MouseButtons.Left
                If rec_width > 0 AndAlso rec_height > 0 Then
                    Dim col_index As Integer = e.X \ rec_width
                    Dim row_index As Integer = e.Y \ rec_height
                    SelectedCell = Items.Find(Function(m) m.Column_Index = col_index AndAlso
                                     m.Row_Index = row_index)
                    ' Raised on every left click, including clicks on cells with no data
                    ' (Item_Data is Nothing) or outside the grid (Nothing), so handlers must check
                    ' the argument.
                    RaiseEvent Selected_Item(SelectedCell)
                    Refresh()
                End If
            Case MouseButtons.Right
        End Select
    End Sub
    ''' <summary>
    ''' Builds a DataTable.Select expression by joining column_name, "=" and value, so string values
    ''' must be passed already quoted. Returns the first match or Nothing.
    ''' </summary>
    Public Function FindItem(ByVal column_name As String, ByVal value As Object) As DataRow
        If Not IsNothing(dtItems) Then
            Dim dr() As DataRow = dtItems.Tables(0).Select(column_name & "=" & value)
            If dr.Length > 0 Then
                Return dr(0)
            End If
        End If
        Return Nothing
    End Function
    ''' <summary>
    ''' Rebuilding the cells and reloading the page clears the selection. It is then restored to the
    ''' same column and row, which may now hold a different data row.
    ''' </summary>
    Public Sub ResetControl()
        Init_Items()
        FocusedCell = Nothing
        Dim prevCell As Item = SelectedCell
        Load_Page(Page_No)
        If Not IsNothing(prevCell) Then
            SelectedCell = Items.Find(Function(m) m.Column_Index = prevCell.Column_Index AndAlso
                                    m.Row_Index = prevCell.Row_Index)
        End If
        Refresh()
    End Sub
    Protected Overrides Sub OnSizeChanged(ByVal e As System.EventArgs)
        MyBase.OnSizeChanged(e)
        ' These paint styles are applied on every resize. The cells are only rebuilt once
        ' OnCreateControl has set Loaded.
        SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        SetStyle(ControlStyles.ResizeRedraw, True)
        SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        If Loaded Then
            ResetControl()
        End If
    End Sub

    Private Sub ToolStrip1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs)

    End Sub
End Class
