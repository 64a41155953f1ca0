' Shows a Column_Count by Row_Count grid of cells that pages through the rows of a DataSet's first
' table, either as group buttons or as item buttons with a picture and a price. Set_DataSource
' numbers the rows in a rowid column and calls Load_Page, which gives each cell one row of the
' current page and then calls Draw_Items to paint all cells into an off-screen bitmap. OnPaint
' copies that bitmap, outlines the hovered cell in light blue and the selected cell in blue, and
' left clicks raise Selected_Item with the cell under the pointer. Init_Items builds no cells
' until OnCreateControl sets Loaded. A resize rebuilds the cells and reloads the current page,
' while setting a count only rebuilds them blank.
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Drawing.Design
Imports VB = Microsoft.VisualBasic
Imports System.IO

Public Class pos_menu_button
    Public Exception_Function As New List(Of Int32)
    Public In_Design_Mode As Boolean = False
    ''' <summary>
    ''' Gates Init_Items, and with it every cell rebuild, until the control has been created.
    ''' </summary>
    Dim Loaded As Boolean = False

    Public dtItems As DataSet
    Dim ColumnCount As Integer
    Dim RowCount As Integer
    Dim _Items As List(Of Item)
    Dim pgno As Integer
    ''' <summary>
    ''' Off-screen image of all cells, rebuilt by Draw_Items and copied to the screen by OnPaint.
    ''' </summary>
    Dim bit As Bitmap
    Public Value_Member As String
    Dim BColor As Object
    Enum Browsmode
        Groups
        Items
    End Enum

    Dim Browse_Mode As Browsmode
    Dim string_format As New StringFormat()
    ''' <summary>
    ''' One 3-pixel pen is shared by the hover and selection outlines, and OnPaint sets its colour
    ''' before each use.
    ''' </summary>
    Dim pn As New Pen(Brushes.Blue, 3)
    ''' <summary>
    ''' Cell under the mouse, cleared when the mouse leaves or the control loses focus.
    ''' </summary>
    Dim FocusedCell As Item
    ''' <summary>
    ''' Cell last clicked, or the first cell of a page in Groups mode. Load_Page clears it.
    ''' </summary>
    Public SelectedCell As Item

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New(ByVal container As System.ComponentModel.IContainer)
        MyClass.New()
        If container IsNot Nothing Then
            container.Add(Me)
        End If
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#Region "Properites"

    ''' <summary>
    ''' Setting either count rebuilds the cell list at once, so the cells show blank until Load_Page
    ''' fills them again.
    ''' </summary>
    Public Property Column_Count As Integer
        Set(ByVal value As Integer)
            ColumnCount = value
            Init_Items()
        End Set
        Get
            Return ColumnCount
        End Get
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


    Public Property Items As List(Of Item)

        Get
            Return _Items
        End Get
        Set(ByVal value As List(Of Item))
            _Items = value
        End Set
    End Property
    Dim rec_width As Integer
    Dim rec_height As Integer

    ''' <summary>
    ''' One grid cell: its pixel rectangle, its column and row, and the data row, text, image and
    ''' design it currently shows.
    ''' </summary>
    Class Item
        Public Rec As Rectangle
        Public Item_Data As DataRow
        Public Value As String
        Public Location As Point
        Public Column_Index As Integer
        Public Row_Index As Integer
        Public Item_Image As Image
        Public BackColor As Color
        Public Index As Integer
        Public Sub New(ByVal itemIndex As Integer, ByVal img As Image, ByVal loc As Point, ByVal vl As String, ByVal rc As Rectangle, ByVal dt As DataRow, ByVal Columnindx As Integer, ByVal rowindx As Integer, bc As Color)
            ' Index is the cell's position in the parent's Items list at the time Init_Items
            ' builds it.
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
        Dim _Menu_Design As cl_menu_design
        Public Property Menu_Design As cl_menu_design
            Set(value As cl_menu_design)
                _Menu_Design = value
            End Set
            Get
                Return _Menu_Design
            End Get
        End Property
    End Class

    Public Property Page_No As Integer
        Set(ByVal value As Integer)
            ' Wraps around in both directions: -1 goes to the last page and Total_Page()+1 goes to
            ' page 0.
            Select Case value
                Case Is < 0 'previouse page
                    value = Total_Page()
                Case Is > Total_Page() 'next page
                    value = 0
            End Select
            ' Load_Page stores its page argument in the field and builds its row filter from it.
            Load_Page(value)

        End Set
        Get
            Return pgno
        End Get
    End Property
    ''' <summary>
    ''' Highest zero-based page number. With 25 rows and 12 cells per page, 24 \ 12 = 2, so pages 0
    ''' to 2. With no rows, -1 \ 12 truncates to 0.
    ''' </summary>
    Public Function Total_Page() As Integer
        If Not IsNothing(dtItems) Then
            Return (dtItems.Tables(0).Rows.Count - 1) \ Item_Count_Per_Page
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Prepares the data and shows page 0. Items mode also needs a photo table and a pricelist
    ''' table keyed by item_master_id, plus an img column in the first table. Any exception shows
    ''' its stack trace in a message box, and dtItems is then left unchanged.
    ''' </summary>
    Public Sub Set_DataSource(ByVal dt_items As DataSet, ByVal ValueMember As String, ByVal BcColor As Object, ByVal mode As Browsmode, ByVal menu_design As String)
        Try
            Dim index As Integer
            Browse_Mode = mode
            If Not IsNothing(BcColor) Then
                BColor = BcColor
            End If
            Value_Member = ValueMember
            If Not dt_items.Tables(0).Columns.Contains("rowid") Then
                dt_items.Tables(0).Columns.Add("rowid", GetType(Int32))
                dt_items.AcceptChanges()
            End If
            If Not dt_items.Tables(0).Columns.Contains("menu_design") Then
                dt_items.Tables(0).Columns.Add("menu_design", GetType(String))
                dt_items.AcceptChanges()
            End If
            ' rowid numbers the rows 0, 1, 2 in table order, because index starts at its default
            ' of 0. Load_Page's page filter depends on this numbering.
            For Each rw As DataRow In dt_items.Tables(0).Rows
                rw("rowid") = index
                index += 1
                Select Case mode
                    Case Browsmode.Items
                        ' The id is concatenated into the filter expression, so it must be valid
                        ' as a literal there. Only the first matching photo is copied into img.
                        Dim row() As DataRow = dt_items.Tables("photo").Select("item_master_id=" & rw("item_master_id"))
                        If row.Length > 0 Then
                            rw("img") = row(0)("photo")
                        End If
                        ' In Items mode every row gets the same design string. Groups mode keeps
                        ' whatever value the rows already hold.
                        rw("menu_design") = menu_design
                End Select
            Next
            dt_items.AcceptChanges()
            dtItems = dt_items
            Load_Page(0)
        Catch ex As Exception
            MsgBox(ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the cells for the given page. It needs Items built and a nonzero size, otherwise it
    ''' only clears the hover and selection.
    ''' </summary>
    Public Sub Load_Page(ByVal pgno As Integer)
        Try
            Me.pgno = pgno
            SelectedCell = Nothing
            FocusedCell = Nothing
            If Me.Height > 0 AndAlso Me.Width > 0 Then
                string_format.Alignment = StringAlignment.Center
                string_format.FormatFlags = StringFormatFlags.FitBlackBox
                string_format.LineAlignment = StringAlignment.Center

                Dim dt As New DataTable
                If Not IsNothing(dtItems) Then
                    Dim bs As New BindingSource(dtItems, dtItems.Tables(0).TableName)
                    ' Only a lower bound is filtered. The loop below takes just the first
                    ' Item_Count_Per_Page rows of the result, so page 1 with 12 cells starts at
                    ' rowid 12.
                    bs.Filter = "rowid>=" & Page_No * Item_Count_Per_Page
                    dt = DirectCast(bs.List, DataView).ToTable
                End If

                bit = New Bitmap(Width, Height)
                ' Cells past the end of the data get a Nothing row, which Draw_Items paints as a
                ' blank white cell.
                For i = 0 To Item_Count_Per_Page - 1
                    ' Cell i takes row i. Init_Items numbers cells column by column, so the rows
                    ' fill the first column top to bottom before moving to the next.
                    If i >= dt.Rows.Count Then
                        Items(i).Item_Data = Nothing
                        Items(i).Value = Nothing
                    Else
                        Items(i).Item_Data = dt.Rows(i)
                        Items(i).Value = IsNull(dt.Rows(i).Item(Value_Member), "")
                        If Browse_Mode = Browsmode.Items Then
                            Dim row() As DataRow = dtItems.Tables("pricelist").Select("item_master_id=" & dt.Rows(i).Item("item_master_id"))
                            ' The price line is added only when exactly one pricelist row matches.
                            ' With none or several, the cell shows just the name.
                            If row.Length = 1 Then
                                Items(i).Value = IsNull(dt.Rows(i).Item(Value_Member), "") & vbCrLf & Currency(IsNull(row(0).Item("sales_price"), 0))
                            Else
                                Items(i).Value = IsNull(dt.Rows(i).Item(Value_Member), "")
                            End If
                        End If

                        Dim menu_design = dt.Rows(i).Item("menu_design")
                        ' An empty or null design falls back to a new cl_menu_design, otherwise
                        ' the stored string is deserialized.
                        If IsNull(menu_design, "") = "" Then
                            menu_design = New cl_menu_design
                        Else
                            menu_design = frm_menu_category.Deserilaize(dt.Rows(i).Item("menu_design"))
                        End If
                        Items(i).Menu_Design = menu_design
                    End If

                Next
                Draw_Items()
                ' Groups mode preselects the first cell when the page has data, so a group is
                ' highlighted without a click.
                If Browse_Mode = Browsmode.Groups AndAlso Not IsNothing(Items(0).Item_Data) Then
                    SelectedCell = Items(0)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.StackTrace)
        End Try

    End Sub


    ''' <summary>
    ''' Parses an "A,R,G,B" string, for example "255,10,20,30". If parsing fails, the stack trace is
    ''' shown and the function returns the default Color value.
    ''' </summary>
    Function Get_color(ByVal vl As String) As Color
        Try
            Dim vls As String() = vl.Split(",")
            Return Color.FromArgb(CInt(vls(0)), CInt(vls(1)), CInt(vls(2)), CInt(vls(3)))
        Catch ex As Exception
            MsgBox(ex.StackTrace)
        End Try
    End Function

    ''' <summary>
    ''' Inverse of Get_color: for example, alpha 255, red 10, green 20, blue 30 gives
    ''' "255,10,20,30".
    ''' </summary>
    Function Set_Color(ByVal vl As Color) As String
        Return vl.A & "," & vl.R & "," & vl.G & "," & vl.B
    End Function

    ''' <summary>
    ''' Repaints every cell into a new bitmap using each cell's Menu_Design. It ends with Refresh,
    ''' so OnPaint shows the result.
    ''' </summary>
    Public Sub Draw_Items()
        Try
            If Me.Height > 0 AndAlso Me.Width > 0 Then

                string_format.Alignment = StringAlignment.Center
                string_format.FormatFlags = StringFormatFlags.FitBlackBox
                string_format.LineAlignment = StringAlignment.Center

                bit = New Bitmap(Width, Height)
                Dim g As Graphics = Graphics.FromImage(bit)
                Dim menu_design As cl_menu_design
                For i = 0 To Item_Count_Per_Page - 1
                    menu_design = Items(i).Menu_Design

                    Dim bsh As New SolidBrush(Color.White)
                    Dim rec As Rectangle = Items(i).Rec
                    If Not IsNothing(Items(i).Item_Data) Then
                        Dim fq As Font = Nothing
                        Dim tb As SolidBrush = Nothing

                        Select Case Browse_Mode
                            Case Browsmode.Groups
                                ' Group cells show the back colour, then a resource button overlay
                                ' stretched over the whole cell, then the text.
                                bsh = New SolidBrush(menu_design.GroupBackColor)
                                g.FillRectangle(bsh, rec)
                                g.DrawRectangle(Pens.Gray, rec)
                                fq = New Font(menu_design.GroupFontName, menu_design.GroupFontSize, menu_design.GroupFontStyle)
                                g.DrawImage(My.Resources.Resources.buttoneff75x60, rec)
                                tb = New SolidBrush(menu_design.GroupFontColor)
                                g.DrawString(Items(i).Value, fq, tb, New Rectangle(rec.X + 2, rec.Y + 2, rec.Width - 4, rec.Height - 4), string_format)

                            Case Browsmode.Items
                                If Not IsNothing(Items(i).Item_Data) Then
                                    fq = New Font(menu_design.ItemFontName, menu_design.ItemFontSize, menu_design.ItemsFontStyle)
                                    tb = New SolidBrush(menu_design.ItemFontColor)
                                    bsh = New SolidBrush(menu_design.ItemBackColor)
                                    g.FillRectangle(bsh, rec)
                                    g.DrawRectangle(Pens.Gray, rec)
                                    ' A cell with picture bytes decodes them into a new Bitmap,
                                    ' disposes the previous one and draws the picture over the top
                                    ' 60% of the cell. Its text is then bottom-aligned below the
                                    ' picture.
                                    If Not IsDBNull(Items(i).Item_Data("img")) Then
                                        Dim imgb() As Byte = Items(i).Item_Data("img")
                                        If imgb.Length > 0 Then
                                            Dim strm As New MemoryStream(imgb, True)
                                            strm.Write(imgb, 0, imgb.Length())
                                            If Not IsNothing(Items(i).Item_Image) Then Items(i).Item_Image.Dispose()
                                            Items(i).Item_Image = New Bitmap(strm)
                                            g.DrawImage(Items(i).Item_Image, New Rectangle(rec.X + 2, rec.Y + 2, rec.Width, rec.Height * 0.6))
                                            ' This alignment persists in the shared string_format.
                                            ' Only a cell with a null img, or the next Draw_Items
                                            ' call, sets it back to Center.
                                            string_format.LineAlignment = StringAlignment.Far
                                        End If
                                        imgb = Nothing
                                        g.DrawString(Items(i).Value, fq, tb, New Rectangle(rec.X + 2, rec.Y + 2, rec.Width - 4, rec.Height - 4), string_format)
                                    Else
                                        string_format.LineAlignment = StringAlignment.Center
                                        g.DrawString(Items(i).Value, fq, tb, New Rectangle(rec.X + 2, rec.Y + 2, rec.Width - 4, rec.Height - 4), string_format)
                                    End If

                                End If


                        End Select
                        If Not IsNothing(tb) Then tb.Dispose()
                        If Not IsNothing(fq) Then fq.Dispose()

                    Else

                        ' Cells without a data row are painted white with a gray border.
                        bsh = New SolidBrush(Color.White)
                        g.FillRectangle(bsh, rec)
                        g.DrawRectangle(Pens.Gray, rec)
                        g.DrawString("", Font, Brushes.Black, rec, string_format)

                    End If
                    bsh.Dispose()
                Next
                g.Dispose()

            End If
            Refresh()
        Catch ex As Exception
            MsgBox(ex.StackTrace)
        End Try

    End Sub

    ''' <summary>
    ''' Builds the cells and sizes them to the control. Each cell is Width/Column_Count by
    ''' Height/Row_Count, rounded by CInt, so 500 pixels over 3 columns gives 167-pixel cells. A
    ''' zero count makes that division non-finite, CInt throws, and the catch shows the stack trace.
    ''' </summary>
    Public Sub Init_Items()
        Try
            If Loaded Then
                If Me.Height > 0 AndAlso Me.Width > 0 Then
                    Items = New List(Of Item)
                    rec_width = CInt(Me.Width / Me.Column_Count)
                    rec_height = CInt(Me.Height / Me.Row_Count)
                    ' Columns form the outer loop, so Items.Count runs down each column: with 3
                    ' rows, cell (column 1, row 0) has index 3.
                    For y = 0 To Column_Count - 1
                        For r = 0 To Row_Count - 1
                            Dim rc As New Rectangle(y * rec_width, r * rec_height, rec_width, rec_height)

                            Items.Add(New Item(Items.Count, Nothing, New Point(rc.X, rc.Y), "", rc, Nothing, y, r, Color.White))
                        Next
                    Next
                End If
                Draw_Items()
            End If
        Catch ex As Exception
            MsgBox(ex.StackTrace)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Also the number of cells in Items, because Init_Items builds exactly one cell per column and
    ''' row pair.
    ''' </summary>
    Public ReadOnly Property Item_Count_Per_Page As Integer
        Get
            Return Column_Count * Row_Count
        End Get
    End Property

    ''' <summary>
    ''' Hover is drawn before selection, so the blue selection outline covers the light blue one
    ''' when both mark the same cell.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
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

    Protected Overrides Sub OnLostFocus(ByVal e As EventArgs)
        MyBase.OnLostFocus(e)
        FocusedCell = Nothing
        Refresh()
    End Sub

    Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
        MyBase.OnMouseLeave(e)
        FocusedCell = Nothing
        Refresh()
    End Sub

    ''' <summary>
    ''' The pointer maps to a cell by integer division. With 166-pixel cells, X = 340 gives column
    ''' 2, and X = 498 gives column 3, which matches no cell, so Find leaves FocusedCell Nothing.
    ''' </summary>
    Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
        MyBase.OnMouseMove(e)
        If Not IsNothing(Items) Then
            If rec_width > 0 AndAlso rec_height > 0 Then
                Dim col_index As Integer = e.X \ rec_width
                Dim row_index As Integer = e.Y \ rec_height
                FocusedCell = Me.Items.Find(Function(m) m.Column_Index = col_index AndAlso m.Row_Index = row_index)
            End If
            Refresh()
        End If
    End Sub
    ''' <summary>
    ''' Marks the control ready, then builds the cells and loads the current page.
    ''' </summary>
    Protected Overrides Sub OnCreateControl()
        MyBase.OnCreateControl()
        Loaded = True
        ResetControl()
    End Sub
    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        MyBase.OnMouseDown(e)
        If Not IsNothing(Items) Then
            Select Case e.Button
                Case MouseButtons.Left
                    If rec_width > 0 AndAlso rec_height > 0 Then

                        Dim col_index As Integer = e.X \ rec_width
                        Dim row_index As Integer = e.Y \ rec_height
                        ' Uses the same mapping as OnMouseMove, so a click outside every cell sets
                        ' SelectedCell to Nothing.
                        SelectedCell = Me.Items.Find(Function(m) m.Column_Index = col_index AndAlso m.Row_Index = row_index)
                        ' Raised on every left click, even when the cell is Nothing or empty, so
                        ' handlers must check the cell and its Item_Data.
                        RaiseEvent Selected_Item(SelectedCell)
                        Refresh()
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the cells for the current size and counts, then reloads the current page.
    ''' </summary>
    Public Sub ResetControl()
        Init_Items()
        FocusedCell = Nothing
        Dim prevCell As Item = SelectedCell
        ' The page shown stays, so a resize keeps the page and its selected cell.
        Load_Page(Page_No)
        If Not IsNothing(prevCell) Then
            ' Load_Page cleared the selection, so the previous cell is looked up again by column
            ' and row in the rebuilt list. On page 0 of Groups mode this replaces the automatic
            ' first-cell selection.
            SelectedCell = Items.Find(Function(m) m.Column_Index = prevCell.Column_Index AndAlso m.Row_Index = prevCell.Row_Index)
        End If
        Refresh()
    End Sub
    Protected Overrides Sub OnSizeChanged(ByVal e As EventArgs)
        MyBase.OnSizeChanged(e)
        ' These styles are reapplied on each resize so the whole control repaints on resize with
        ' double buffering.
        SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        SetStyle(ControlStyles.ResizeRedraw, True)
        SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        If Loaded Then
            ResetControl()
        End If
    End Sub

    ''' <summary>
    ''' Carries the clicked cell, whose Item_Data holds that cell's row of the current page.
    ''' </summary>
    Public Event Selected_Item(ByVal e As Item)


End Class
