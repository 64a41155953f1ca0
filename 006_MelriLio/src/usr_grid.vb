' Draws a scrollable, owner-painted grid control. Rows come from the first table of a
' caller-supplied DataSet, and columns are registered with Add_Column into an internal column
' table built on Load. SetDataSource adds layout columns to the row table and copies it into dt.
' init_rows lays out only the page of dt rows starting at v_scroll_value as GraphicsPaths, and
' Init_Columns lays out the header. Draw_Rows and Draw_Columns rasterize these into bitmaps that
' OnPaint blits. Mouse, wheel and arrow-key handlers change scroll, hover or selection and rerun
' that layout-then-draw chain, while Collaps inserts detail rows from the second table under the
' selected appointment.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing.Text
Public Class usr_grid
    ''' <summary>
    ''' Caller's DataSet: table 0 holds the rows to show, and Collaps reads detail rows from table 1
    ''' by appoint_code.
    ''' </summary>
    Dim dst_rows As DataSet
    ''' <summary>
    ''' One row per column added through Add_Column, holding field name, width, fonts, formats and
    ''' the header rectangle computed by Init_Columns; created in usr_grid_Load.
    ''' </summary>
    Dim dst_columns As DataSet
    ''' <summary>
    ''' Index of the first visible row, counted in rows rather than pixels; init_rows clamps it so a
    ''' full page never runs past v_scroll_Max.
    ''' </summary>
    Public v_scroll_value As Integer
    Dim v_scroll_Height As Integer
    ''' <summary>
    ''' Last row index of table 0 (Item_Count), used by init_rows as the highest index it may draw.
    ''' </summary>
    Dim v_scroll_Max As Integer
    Public v_scroll_value_step As Integer = 5
    ''' <summary>
    ''' Outlines of the visible rows, and below it the glyph outlines of their cell text, both
    ''' rebuilt by init_rows and painted by Draw_Rows.
    ''' </summary>
    Dim rows_ground_pth As GraphicsPath
    Dim rows_font_pth As GraphicsPath
    Dim row_width As Integer = 400
    Dim row_img As Bitmap
    Dim row_height As Integer = 30
    Dim row_img_location As Point
    Dim top_index As Integer = 0
    ''' <summary>
    ''' Rows per page minus one; the init_rows loop runs from v_scroll_value to v_scroll_value +
    ''' Item_Per_Page inclusive, so a page shows Item_Per_Page + 1 rows.
    ''' </summary>
    Dim Item_Per_Page As Integer
    ''' <summary>
    ''' Copy of table 0 that is laid out and hit-tested; init_rows writes x, y, rec and index into
    ''' its rows, and their positions are the row indices used everywhere else.
    ''' </summary>
    Dim dt As DataTable

    Dim col_img As New Bitmap(10, 10)
    Public Selected_Item As DataItem = Nothing
    Public Hovered_Item As DataItem = Nothing
    Public Event _Selected_Item(ByVal dr As DataRow)
    Public Event _Hovered_Item(ByVal dr As DataRow)

    Dim Selected_Column As DataRow = Nothing
    ''' <summary>
    ''' Up and Down move the view by one row and relayout. At the top, Up leaves early, so the
    ''' function returns False without passing the key to the base class; all other keys reach the
    ''' base handler.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        Select Case keyData
            Case Keys.Up
                Dim v_scroll_value_step_ As Integer = v_scroll_value_step
                If v_scroll_value = 0 Then
                    Exit Function
                End If
                v_scroll_value_step = 1
                v_scroll_value -= 1
                v_scroll_value_step = v_scroll_value_step_
                init_rows()
            Case Keys.Down
                Dim v_scroll_value_step_ As Integer = v_scroll_value_step
                v_scroll_value_step = 1
                v_scroll_value += 1
                v_scroll_value_step = v_scroll_value_step_
                init_rows()
        End Select
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function
    ''' <summary>
    ''' Returns the last row index (count minus one), not the count: a table with 10 rows gives 9,
    ''' an empty table gives -1, and no data source gives 0.
    ''' </summary>
    Public ReadOnly Property Item_Count As Integer
        Get
            If Not IsNothing(dst_rows) Then
                Return dst_rows.Tables(0).Rows.Count - 1
            End If
            Return 0
        End Get
    End Property
    ''' <summary>
    ''' Empties both the displayed copy and the source table and drops the selection before
    ''' redrawing, so no stale selection points at a removed row.
    ''' </summary>
    Public Sub Clear_Rows()
        If Not IsNothing(dt) Then
            dt.Rows.Clear()
        End If
        If Not IsNothing(dst_rows) AndAlso dst_rows.Tables.Count > 0 Then dst_rows.Tables(0).Rows.Clear()
        Selected_Column = Nothing
        Selected_Item = Nothing
        Draw_Rows()
    End Sub
    ''' <summary>
    ''' The helper columns added here are what init_rows writes and the mouse handlers filter on;
    ''' each is added only when missing, so passing the same DataSet again keeps the schema
    ''' unchanged.
    ''' </summary>
    Public Sub SetDataSource(ByVal dst As DataSet, sort_columns As String)
        dst_rows = dst
        If Not dst_rows.Tables(0).Columns.Contains("x") Then
            dst_rows.Tables(0).Columns.Add("x", GetType(Integer))
        End If
        If Not dst_rows.Tables(0).Columns.Contains("y") Then
            dst_rows.Tables(0).Columns.Add("y", GetType(Integer))
        End If
        If Not dst_rows.Tables(0).Columns.Contains("rec") Then
            dst_rows.Tables(0).Columns.Add("rec", GetType(Rectangle))
        End If
        If Not dst_rows.Tables(0).Columns.Contains("index") Then
            dst_rows.Tables(0).Columns.Add("index", GetType(Integer))
        End If
        If Not dst_rows.Tables(0).Columns.Contains("Row_Type") Then
            dst_rows.Tables(0).Columns.Add("Row_Type", GetType(Row_Type))
        End If
        If Not dst_rows.Tables(0).Columns.Contains("@@expand") Then
            dst_rows.Tables(0).Columns.Add("@@expand", GetType(Boolean))
        End If

        ' Header layout runs before the rows, scroll resets to the top, and dt is rebuilt in the
        ' requested order before the first page is laid out.
        Init_Columns()
        v_scroll_Max = Item_Count
        v_scroll_value = 0
        Update_Binding_Source(sort_columns)
        init_rows()
        dst_rows.Dispose()
    End Sub
    Public Sub Update_Binding_Source(ByVal sort_columns As String)
        If IsNothing(dst_rows) Then Exit Sub
        dt = New DataTable

        ' Copy then Clear keeps the full schema, helper columns included, but none of the rows,
        ' which are then loaded back in the chosen order.
        dt = dst_rows.Tables(0).Copy()
        dt.Rows.Clear()
        Dim q As DataRow()
        ' sort_columns goes straight into the Select sort expression with ASC appended, so "time"
        ' sorts by "time ASC"; Nothing keeps table order.
        If Not IsNothing(sort_columns) Then
            q = dst_rows.Tables(0).Select("",
                                          sort_columns & " ASC")
        Else
            q = dst_rows.Tables(0).Select()
        End If


        q.CopyToDataTable(dt, LoadOption.Upsert)
    End Sub
    Public Sub Collaps()
        ' Runs only when a row is selected, that row has an appoint_code, and its @@expand flag is
        ' not set.
        If Not IsNothing(dst_rows) AndAlso Not IsNothing(Selected_Item.dr) AndAlso Not IsDBNull(Selected_Item.dr("appoint_code")) AndAlso mymodule.IsNull(Selected_Item.dr("@@expand"), False) = False Then

            Dim q As String = Selected_Item.dr("appoint_code")
            Dim _time As Date = Selected_Item.dr("time")
            ' Selected_Item.dr belongs to dt, so the matching source row is looked up again in
            ' table 0 by appoint_code; detail rows are inserted relative to it.
            Dim dr_Appoint As DataRow = dst_rows.Tables(0).Select("appoint_code='" & q & "'")(0)
            Dim d() As DataRow = dst_rows.Tables(1).Select("appoint_code='" & q & "'")
            If d.Length > 0 Then
                ' Removing every embedded row first means only one appointment's details are shown
                ' at a time; AcceptChanges then commits the removals.
                For Each dr3 As DataRow In dst_rows.Tables(0).Select("Row_Type<>0")
                    dst_rows.Tables(0).Rows.Remove(dr3)
                Next
                dst_rows.AcceptChanges()
                Dim Prev_time As String = Nothing
                For Each dr2 As DataRow In d
                    Dim x As DataRow = dst_rows.Tables(0).NewRow
                    ' Each detail is inserted directly after the appointment, so they end up in
                    ' reverse order. With details A, B, C of qty 10, 20, 5 and time 09:00, A gets
                    ' 09:00, B gets 09:20 and C gets 09:25, and they display as C, B, A.
                    Dim i As Integer = dst_rows.Tables(0).Rows.IndexOf(dr_Appoint)
                    dst_rows.Tables(0).Rows.InsertAt(x, i + 1)
                    Dim c_time As String
                    If IsNothing(Prev_time) Then
                        c_time = _time
                    Else
                        c_time = DateAdd(DateInterval.Minute, mymodule.IsNull(dr2("qty"), 0), CDate(Prev_time))
                    End If
                    x("time") = c_time
                    x("pat_name") = dr2("item_master_en_name")
                    x("Row_Type") = Row_Type.Embeded
                    Prev_time = c_time
                Next
                ' The scroll limit is refreshed for the added rows, and dt is rebuilt unsorted so
                ' the new rows show at their table 0 positions.
                v_scroll_Max = Item_Count
                Update_Binding_Source(Nothing)
                init_rows()
            End If
        End If


    End Sub
    ''' <summary>
    ''' Lays out one page of dt. It writes each visible row's geometry back into dt for hit-testing
    ''' and appends row outlines and cell text to fresh paths, then redraws. An empty dt still gets
    ''' empty paths so the image is cleared.
    ''' </summary>
    Public Sub init_rows()
        If Me.DesignMode Then Exit Sub
        row_width = Me.Width

        If IsNothing(dt) Then Exit Sub
        If dt.Rows.Count = 0 Then
            rows_ground_pth = New GraphicsPath()
            rows_font_pth = New GraphicsPath()
            Init_Columns()
            Draw_Rows()
            GC.Collect()
            Me.Refresh()
            Exit Sub
        End If

        ' Clamping example: v_scroll_Max 49 (50 rows) and Item_Per_Page 9 with v_scroll_value 45
        ' gives 45 + 9 > 49, so the value becomes 40 and the page shows rows 40 to 49. If fewer
        ' rows than a page exist, the value ends at 0.
        If v_scroll_value < 0 Then
            v_scroll_value = 0
        End If
        If v_scroll_value + Item_Per_Page >= v_scroll_Max Then
            If Item_Per_Page + v_scroll_value > v_scroll_Max Then
                v_scroll_value = v_scroll_Max - Item_Per_Page
            End If
            If v_scroll_value < 0 Then
                v_scroll_value = 0
            End If
        End If
        rows_ground_pth = New GraphicsPath()
        rows_font_pth = New GraphicsPath()

        Dim c As Integer = 0
        ' Stops once the index passes the last row, so a short table draws only the rows it has.
        For i As Integer = v_scroll_value To Item_Per_Page + v_scroll_value
            If i > v_scroll_Max Then
                Exit For
            ElseIf i < 0 Then
                Exit For
            End If
            ' rec is in page coordinates (c counts rows drawn on this page), while y below is in
            ' whole-table coordinates.
            Dim rec As New Rectangle(0, (c * row_height), row_width, row_height)
            Dim Row_Type As Row_Type = CInt(mymodule.IsNull(dt.Rows(i)("Row_Type"), 0))
            If Row_Type = MelriLio.usr_grid.Row_Type.Embeded Then
                dt.Rows(i)("Row_Type") = MelriLio.usr_grid.Row_Type.Embeded
                dt.Rows(i)("x") = rec.X
                ' y is the row's bottom edge measured from the top of the whole table: with
                ' row_height 30, row 2 stores 90. The mouse handlers compare against this value.
                dt.Rows(i)("y") = (i * row_height) + row_height
                dt.Rows(i)("rec") = rec
                dt.Rows(i)("index") = (i)
                ' Embedded detail rows are drawn shifted 100 pixels right, and their cell text
                ' gets the same offset below.
                rows_ground_pth.AddRectangle(New Rectangle(rec.X + 100, rec.Y, rec.Width, rec.Height))
                For o As Integer = 0 To dst_columns.Tables(0).Rows.Count - 1

                    Dim C_name As String = dst_columns.Tables(0).Rows(o)("Name")

                    Dim dtType As String = (dst_columns.Tables(0).Rows(o)("Value_Type").name)
                    Dim box As Rectangle = dst_columns.Tables(0).Rows(o)("Rec")
                    Dim drType As String = mymodule.IsNull(dst_columns.Tables(0).Rows(o)("Value_Format"), "")
                    Dim val = mymodule.IsNull(dt.Rows(i)(C_name), "")
                    Dim fnt As Font = dst_columns.Tables(0).Rows(o)("Font")
                    Dim str_format_xx As StringFormat
                    If Not IsNothing(dst_columns.Tables(0).Rows(o)("Str_format")) Then
                        str_format_xx = dst_columns.Tables(0).Rows(o)("Str_format")
                    Else
                        str_format_xx = StringFormat.GenericDefault
                    End If
                    ' The cell value is formatted with the column's Value_Format, and the text is
                    ' laid into the column's box within this row using the column's font and
                    ' string format.
                    rows_font_pth.AddString(Format(val, drType), fnt.FontFamily, fnt.Style, fnt.Size, New Rectangle(rec.X + box.X + 100, rec.Y, box.Width, rec.Height), str_format_xx)
                Next

            Else


                dt.Rows(i)("Row_Type") = MelriLio.usr_grid.Row_Type.Normal
                dt.Rows(i)("x") = rec.X
                dt.Rows(i)("y") = (i * row_height) + row_height
                dt.Rows(i)("rec") = rec
                dt.Rows(i)("index") = (i)
                rows_ground_pth.AddRectangle(rec)
                For o As Integer = 0 To dst_columns.Tables(0).Rows.Count - 1

                    Dim C_name As String = dst_columns.Tables(0).Rows(o)("Name")

                    Dim dtType As String = (dst_columns.Tables(0).Rows(o)("Value_Type").name)
                    Dim box As Rectangle = dst_columns.Tables(0).Rows(o)("Rec")
                    Dim drType As String = mymodule.IsNull(dst_columns.Tables(0).Rows(o)("Value_Format"), "")
                    Dim val = mymodule.IsNull(dt.Rows(i)(C_name), "")
                    Dim str_format_xx As StringFormat
                    Dim fnt As Font = dst_columns.Tables(0).Rows(o)("Font")
                    If Not IsNothing(dst_columns.Tables(0).Rows(o)("Str_format")) Then
                        str_format_xx = dst_columns.Tables(0).Rows(o)("Str_format")
                    Else
                        str_format_xx = StringFormat.GenericDefault
                    End If
                    rows_font_pth.AddString(Format(val, drType), fnt.FontFamily, fnt.Style, fnt.Size, New Rectangle(rec.X + box.X, rec.Y, box.Width, rec.Height), str_format_xx)
                Next
            End If
            c += 1
        Next
        ' Init_Columns must run before Draw_Rows because Draw_Rows ends by calling Draw_Columns,
        ' which paints the header paths built there.
        Init_Columns()
        Draw_Rows()
        GC.Collect()
        Me.Refresh()

    End Sub
    ''' <summary>
    ''' Rasterizes the row paths into row_img, sized to the paths' bounds. With an empty dt it makes
    ''' a small blank white image and returns before the header is redrawn.
    ''' </summary>
    Public Sub Draw_Rows()
        If IsNothing(rows_ground_pth) Then Exit Sub
        If Not IsNothing(dt) Then
            If dt.Rows.Count = 0 Then
                If Not IsNothing(row_img) Then row_img.Dispose()
                row_img = New Bitmap(CInt(rows_ground_pth.GetBounds().Width + 2), CInt(rows_ground_pth.GetBounds().Height + 2))
                Dim g As Graphics = Graphics.FromImage((row_img))
                g.Clear(Color.White)
                g.Dispose()


                Exit Sub

            End If
            If IsNothing(rows_ground_pth) Then Exit Sub

            If Not IsNothing(row_img) Then row_img.Dispose()
            ' The +2 keeps the outline strokes on the paths' right and bottom bounds inside the
            ' bitmap.
            row_img = New Bitmap(CInt(rows_ground_pth.GetBounds().Width + 2), CInt(rows_ground_pth.GetBounds().Height + 2))
            Dim g2 As Graphics = Graphics.FromImage((row_img))

            g2.Clear(Color.White)
            g2.PixelOffsetMode = PixelOffsetMode.HighQuality
            g2.SmoothingMode = SmoothingMode.HighQuality
            g2.CompositingMode = CompositingMode.SourceOver
            g2.InterpolationMode = InterpolationMode.HighQualityBicubic
            g2.CompositingQuality = CompositingQuality.HighQuality
            g2.TextRenderingHint = TextRenderingHint.AntiAlias

            ' Order matters: grid lines, then the hover outline, then the selection fill, and the
            ' text last so it stays on top of the fill.
            g2.DrawPath(Pens.LightGray, rows_ground_pth)
            If Not IsNothing(Hovered_Item.ground_pth) Then
                Dim linGrBrush As Drawing2D.LinearGradientBrush = New Drawing2D.LinearGradientBrush(New Point(CInt(row_height / 2), 0),
                          New Point(CInt(row_height / 2), row_height),
                          Color.SlateBlue,
                          Color.DarkGray)
                Using hovPen As New Pen(linGrBrush, 2)
                    g2.DrawPath(hovPen, Hovered_Item.ground_pth)
                End Using
                linGrBrush.Dispose()
            End If
            If Not IsNothing(Selected_Item.ground_pth) Then
                Dim linGrBrush2 As Drawing2D.LinearGradientBrush = New Drawing2D.LinearGradientBrush(New Point(CInt(row_height / 2), 0),
                          New Point(CInt(row_height / 2), row_height),
                          Color.LightSkyBlue,
                           Color.LightBlue)
                g2.FillPath(linGrBrush2, Selected_Item.ground_pth)
                linGrBrush2.Dispose()
            End If

            g2.FillPath(Brushes.Black, rows_font_pth)
            g2.Dispose()
        End If

        Draw_Columns()
    End Sub
    ''' <summary>
    ''' Paints the header into col_img: a gradient background, the column borders and the captions,
    ''' plus a red outline and a red-to-yellow outline around Selected_Column. It needs Init_Columns
    ''' to have built the header paths.
    ''' </summary>
    Public Sub Draw_Columns()
        If IsNothing(Column_Header_gpth) OrElse Column_Header_height <= 0 Then Exit Sub
        If Not IsNothing(col_img) Then col_img.Dispose()
        col_img = New Bitmap(CInt(Column_Header_gpth.GetBounds().Width + 2), CInt(Column_Header_gpth.GetBounds().Height + 2))
        Dim g As Graphics = Graphics.FromImage((col_img))
        g.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        g.TextRenderingHint = TextRenderingHint.AntiAliasGridFit
        Dim linGrBrush As Drawing2D.LinearGradientBrush = New Drawing2D.LinearGradientBrush(New Point(CInt(Column_Header_height / 2), 0),
                      New Point(CInt(Column_Header_height / 2), Column_Header_height),
                      Color.Beige,
                      Color.CadetBlue)

        g.FillPath(linGrBrush, Column_Header_gpth)
        g.DrawPath(Pens.Black, Column_Header_gpth)
        g.FillPath(Brushes.Black, Column_Header_Caption_gpth)
        linGrBrush.Dispose()
        If Not IsNothing(Selected_Column) Then
            g.DrawPath(Pens.Red, Selected_Column("ground_pth"))
        End If
        If Not IsNothing(Selected_Column) Then

            Dim linGrBrush2 As Drawing2D.LinearGradientBrush = New Drawing2D.LinearGradientBrush(New Point(CInt(Column_Header_height / 2), 0),
                      New Point(CInt(Column_Header_height / 2), Column_Header_height),
                     Color.Red,
                       Color.Yellow)

            Using selPen As New Pen(linGrBrush2, 1)
                g.DrawPath(selPen, Selected_Column("ground_pth"))
            End Using
            linGrBrush2.Dispose()
        End If
        g.Dispose()


    End Sub
    ''' <summary>
    ''' The header bitmap sits at the top and the rows bitmap directly below it; the header is drawn
    ''' only when a rows bitmap exists.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        If Not IsNothing(row_img) Then
            e.Graphics.DrawImage(row_img, 0, Column_Header_height)
            If Not IsNothing(col_img) Then
                e.Graphics.DrawImage(col_img, 0, 0)
            End If
            GC.Collect()
        End If
    End Sub
    ''' <summary>
    ''' Value type, so assigning Nothing resets every field; the mouse handlers do this to drop the
    ''' old row and path before setting new ones.
    ''' </summary>
    Public Structure DataItem
        Public dr As DataRow
        Public ground_pth As GraphicsPath
        Public lable_pth As GraphicsPath
    End Structure
    Public Structure Data_Column
        Public Index As Integer
        Public Width As Integer
        Public Caption As String
        Public Name As String
        Public Rec As Rectangle
        Public ground_pth As GraphicsPath
        Public Value_Type As Type
        Public Value_Format As String
    End Structure
    ''' <summary>
    ''' Stored in the row table's Row_Type column; init_rows writes Normal for any row that is not
    ''' Embeded.
    ''' </summary>
    Public Enum Row_Type As Integer
        Normal = 0
        Embeded = 1
    End Enum
    ''' <summary>
    ''' Builds the column table schema. Add_Column and Init_Columns use dst_columns, so columns can
    ''' be added only after Load has run.
    ''' </summary>
    Private Sub usr_grid_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        dst_columns = New DataSet
        dst_columns.Tables.Add("columns", "columns")
        dst_columns.Tables("columns").Columns.Add("Index", GetType(Integer))
        dst_columns.Tables("columns").Columns.Add("Width", GetType(Integer))
        dst_columns.Tables("columns").Columns.Add("Caption", GetType(String))
        dst_columns.Tables("columns").Columns.Add("Name", GetType(String))
        dst_columns.Tables("columns").Columns.Add("Rec", GetType(Rectangle))
        dst_columns.Tables("columns").Columns.Add("ground_pth", GetType(Drawing2D.GraphicsPath))
        dst_columns.Tables("columns").Columns.Add("Value_Type", GetType(Type))
        dst_columns.Tables("columns").Columns.Add("Value_Format", GetType(String))
        dst_columns.Tables("columns").Columns.Add("Str_format", GetType(StringFormat))
        dst_columns.Tables("columns").Columns.Add("Font", GetType(Font))
        dst_columns.Tables("columns").Columns.Add("x", GetType(Integer))
        dst_columns.Tables("columns").Columns.Add("y", GetType(Integer))
        ' DataTable column lookup ignores case when there is no exact match, so the "Column_Font"
        ' and "Column_str_Format" names used elsewhere resolve to these two columns.
        dst_columns.Tables("columns").Columns.Add("column_font", GetType(Font))
        dst_columns.Tables("columns").Columns.Add("column_Str_format", GetType(StringFormat))
    End Sub

    Public Event Row_Double_Clicked(ByVal e As DataItem)

    ''' <summary>
    ''' Clicking the header selects the column under the pointer, and clicking the body selects a
    ''' row and raises _Selected_Item. A click exactly on the header's bottom pixel matches neither
    ''' case.
    ''' </summary>
    Private Sub usr_grid_MouseDown(sender As Object, e As MouseEventArgs) Handles MyBase.MouseDown
        Me.Focus()
        Select Case e.Y
            Case Is < Column_Header_height
                If Not IsNothing(dst_columns) Then
                    ' A column is hit when the pointer's x lies in x..x+width from Init_Columns;
                    ' at a shared border both columns match and the first is taken.
                    Dim q() As DataRow = dst_columns.Tables("columns").Select(e.X & " >= x   and  " & e.X & " <= (x+width)")
                    If q.Length > 0 Then
                        Selected_Column = q(0)
                        Draw_Rows()
                        Me.Refresh()
                    End If
                End If
            Case Is > Column_Header_height
                If Not IsNothing(dt) Then
                    ' The pointer is converted to whole-table y and matched against stored bottom
                    ' edges, highest index first. Example: row_height 30, header 22, scroll 0, e.Y
                    ' 52 gives range 30..60, which matches rows 0 (y 30) and 1 (y 60), so row 1
                    ' wins.
                    Dim q() As DataRow = dt.Select("y >= " & e.Y + row_height * v_scroll_value - Column_Header_height & " and y <= " & e.Y + row_height * v_scroll_value + row_height - Column_Header_height, "index desc")
                    If q.Length > 0 Then
                        Selected_Item = Nothing
                        Selected_Item.dr = q(0)
                        Selected_Item.ground_pth = New GraphicsPath()
                        Selected_Item.ground_pth.AddRectangle(q(0)("rec"))
                        RaiseEvent _Selected_Item(q(0))
                        Draw_Rows()
                        Me.Refresh()

                    End If
                    ' On a double click the event carries Selected_Item, which keeps the previous
                    ' selection when the click matched no row.
                    If e.Clicks = 2 Then
                        RaiseEvent Row_Double_Clicked(Selected_Item)
                    End If
                End If
        End Select
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Leaving the control clears the hover highlight.
    ''' </summary>
    Private Sub usr_grid_MouseLeave(sender As Object, e As EventArgs) Handles MyBase.MouseLeave
        Hovered_Item = Nothing
        Draw_Rows()
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Uses the same hit tests as MouseDown, but only for hover; over the header it still sets
    ''' Selected_Column.
    ''' </summary>
    Private Sub usr_grid_MouseMove(sender As Object, e As MouseEventArgs) Handles MyBase.MouseMove
        Select Case e.Y
            Case Is < Column_Header_height
                If Not IsNothing(dst_columns) Then
                    Dim q() As DataRow = dst_columns.Tables("columns").Select(e.X & " >= x   and  " & e.X & " <= (x+width)")
                    If q.Length > 0 Then
                        Selected_Column = q(0)
                        Draw_Rows()
                        Me.Refresh()
                    End If
                End If
            Case Is > Column_Header_height
                If Not IsNothing(dt) Then
                    Dim q() As DataRow = dt.Select("y >= " & e.Y + row_height * v_scroll_value - Column_Header_height & " and y <= " & e.Y + row_height * v_scroll_value + row_height - Column_Header_height, "index desc")
                    If q.Length > 0 Then
                        Hovered_Item = Nothing
                        Hovered_Item.dr = q(0)
                        Hovered_Item.ground_pth = New GraphicsPath()
                        Hovered_Item.ground_pth.AddRectangle(q(0)("rec"))
                        RaiseEvent _Hovered_Item(q(0))
                        Draw_Rows()
                        Me.Refresh()
                    End If
                End If
        End Select
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Wheel up scrolls by v_scroll_value_step rows and wheel down likewise; init_rows pulls any
    ''' overshoot back into range, for example 3 - 5 becomes 0.
    ''' </summary>
    Private Sub usr_grid_MouseWheel(sender As Object, e As MouseEventArgs) Handles MyBase.MouseWheel
        Select Case e.Delta
            Case Is > 0
                If v_scroll_value = 0 Then Exit Sub
                v_scroll_value -= v_scroll_value_step
                init_rows()
            Case Is < 0
                If v_scroll_value > v_scroll_Max Then Exit Sub
                v_scroll_value += v_scroll_value_step
                init_rows()
        End Select
    End Sub

    ''' <summary>
    ''' Resetting to the top and recomputing the page size. Example: Height 322 with header 22 and
    ''' row_height 30 gives 300 \ 30 = 10, minus 1, so Item_Per_Page is 9. dt is rebuilt unsorted,
    ''' so an earlier sort order is not kept.
    ''' </summary>
    Private Sub usr_grid_SizeChanged(sender As Object, e As EventArgs) Handles MyBase.SizeChanged

        v_scroll_value = 0
        v_scroll_Height = CInt((Me.Height - Column_Header_height) / row_height)
        Item_Per_Page = CInt(Math.Round(CDec((Me.Height - Column_Header_height) \ row_height), 1, MidpointRounding.AwayFromZero) - 1)
        Update_Binding_Source(Nothing)
        init_rows()
    End Sub
    <System.ComponentModel.DefaultValue(22)>
    Public Property Column_Header_height As Integer
        Get
            Return ColumnHeaderheight
        End Get
        Set(value As Integer)
            ColumnHeaderheight = value
        End Set
    End Property
    Public Property Column_Header_Font As Font
        Get
            Return c_h_fnt
        End Get
        Set(value As Font)
            c_h_fnt = value
        End Set
    End Property
    ''' <summary>
    ''' Appends one column definition. A missing cell format or font falls back to
    ''' StringFormat.GenericDefault or the control's Font, and the header font and format fall back
    ''' the same way. Geometry is filled in later by Init_Columns.
    ''' </summary>
    Public Sub Add_Column(ByVal Field As String, ByVal Caption As String, ByVal Width As Integer, ByVal Value_Type As Type, Column_Font As Font, Column_str_Format As StringFormat, ByVal Value_Format As String, str_format As StringFormat, fnt As Font)
        Dim q As DataRow = dst_columns.Tables("columns").Rows.Add()
        q("Caption") = Caption
        q("Name") = Field
        q("Width") = Width
        q("Value_Type") = Value_Type
        q("Value_Format") = Value_Format
        If Not IsNothing(str_format) Then
            q("Str_format") = str_format
        Else
            q("Str_format") = StringFormat.GenericDefault
        End If
        If Not IsNothing(fnt) Then
            q("Font") = fnt
        Else
            q("Font") = Me.Font
        End If

        If Not IsNothing(Column_Font) Then
            q("Column_Font") = Column_Font
        Else
            q("Column_Font") = Me.Font
        End If
        If Not IsNothing(Column_str_Format) Then
            q("Column_str_Format") = Column_str_Format
        Else
            q("Column_str_Format") = StringFormat.GenericDefault
        End If

        dst_columns.AcceptChanges()
    End Sub
    Dim Column_Header_gpth As GraphicsPath
    Dim Column_Header_Caption_gpth As GraphicsPath
    Dim ColumnHeaderheight As Integer = 22
    Dim c_h_fnt As Font = Me.Font
    Dim c_h_str_format As StringFormat
    ''' <summary>
    ''' Lays out the header left to right. It adds the widths of all columns but the last, makes the
    ''' last column take up the remaining control width, and writes each column's Rec, x, y and
    ''' outline path back into its row.
    ''' </summary>
    Public Sub Init_Columns()
        Dim q As Integer
        For i As Integer = 0 To dst_columns.Tables("columns").Rows.Count - 1

            If i <> dst_columns.Tables("columns").Rows.Count - 1 Then
                q += dst_columns.Tables("columns").Rows(i)("Width")
            End If

        Next
        Column_Header_gpth = New GraphicsPath()
        Column_Header_Caption_gpth = New GraphicsPath()

        c_h_str_format = New StringFormat
        c_h_str_format.Alignment = StringAlignment.Center
        c_h_str_format.LineAlignment = StringAlignment.Center
        For i As Integer = 0 To dst_columns.Tables("columns").Rows.Count - 1
            Dim dr As DataRow = dst_columns.Tables("columns").Rows(i)
            Dim w As Integer = dst_columns.Tables("columns").Rows(i)("Width")
            If i = dst_columns.Tables("columns").Rows.Count - 1 Then
                ' Example with control width 400 and columns 100, 150, 80: the first two sum to
                ' 250, so the last becomes 150. With width 200, the last becomes 250 - 200 = 50.
                If Me.Width > q Then
                    w = Me.Width - q
                Else
                    w = q - Me.Width
                End If
            End If
            dr("width") = w
            Dim s As Integer
            If i = 0 Then
                s = 0
            Else
                ' Each column starts where the previous one ends, using the Rec stored for that
                ' column earlier in this same loop, so rows must be processed in order.
                s = dst_columns.Tables("columns").Rows(i - 1)("Width") + dst_columns.Tables("columns").Rows(i - 1)("Rec").X
            End If


            dr("Index") = i
            Dim rec As New Rectangle(s, 0, w, Column_Header_height)
            dr("Rec") = rec
            dr("x") = rec.X
            dr("y") = (rec.Y)
            Dim gpth As New GraphicsPath
            gpth.AddRectangle(rec)
            dr("ground_pth") = gpth
            Column_Header_gpth.AddRectangle(rec)
            ' The caption is centred in its rectangle using the column's own header font and
            ' string format.
            Column_Header_Caption_gpth.AddString(mymodule.IsNull(dr("Caption"), ""), dr("Column_Font").FontFamily, dr("Column_Font").Style, dr("Column_Font").Size, rec, dr("Column_str_Format"))


        Next
    End Sub
End Class
