' Lets the user pick a dining table from a floor plan drawn from database rows, and hands the
' chosen table or open order back to the caller through the form's DialogResult and public
' properties. Loading runs in this order: load_sys_company_diagram fills dst_data with sections,
' table components and open bookings; the section button strip then drives Select_Section, which
' calls Load_conponents to paint every table onto the cached bitmap bit that the Paint handler
' draws. Mouse handlers hit-test the Tables list and raise Table_Selected. Its handler acts on
' Selected_Function: reprint, guest count, transfer, split or merge, or plain selection when no
' mode is set.
Imports System.Data.SqlClient

Public Class frm_select_tables
    ''' <summary>
    ''' Holds the tables "diagram" (sections), "components" (tables placed on each section) and
    ''' "status" (open bookings). Load_conponents, Select_Section and the Table_Selected handler
    ''' read it, so it must be filled by load_sys_company_diagram first.
    ''' </summary>
    Dim dst_data As DataSet

    ''' <summary>
    ''' The existing order chosen when a booked table is clicked; the caller reads it through
    ''' Selected_Order after DialogResult becomes OK.
    ''' </summary>
    Public Class MyOrder
        Public Property job_order_id As Integer
        Public Property branch_master_id As Integer
        Public Property Guest_No As Integer
    End Class

    ''' <summary>
    ''' One drawn table. Rect is in canvas pixels and is used for both drawing and hit-testing. Data
    ''' holds this table's rows from the "status" table. Status is "B" when at least one open
    ''' booking exists. Splited is set when there are two or more. Order_DataSet is filled only
    ''' while merging or transferring.
    ''' </summary>
    Public Class Dine_Table
        Public Property ID As Integer
        Public Property Rect As Rectangle
        Public Property Name As String
        Public Property Status As String
        Public Property Data As DataRow()
        Public Property Splited As Boolean
        Public Property Order_DataSet As DataSet
        Public Property Guest_No As Integer
    End Class

    Public Property Selected_Order As MyOrder
    Public Property Job_Order_Id As Integer
    Public Property Branch_master_id As Integer
    Public Property Selected_Price_list As Integer
    ''' <summary>
    ''' The action the next table click performs. Join has no branch in the Table_Selected handler,
    ''' so it falls through to plain selection, the same as None.
    ''' </summary>
    Public Enum TableFunctions
        None = 0
        RePrint = 1
        Split = 2
        Join = 3
        Merge = 4
        Transfere = 5
        Guest = 6
    End Enum
    ''' <summary>
    ''' Table the caller's current order sits on; 0 or less means none. With Job_Order_Id, it
    ''' decides whether a click on a free table counts as a transfer.
    ''' </summary>
    Public current_section_component_id As Integer
    Public selected_table_name As String
    ''' <summary>
    ''' Reads the transfer-access flag of the current table. A missing row gives False. After a
    ''' caught exception the message is shown and the function ends without a Return, so it yields
    ''' the Boolean default, False.
    ''' </summary>
    Function get_Strict_transfer() As Boolean
        Try

            Dim st As String
            st = "select isnull(transfere_access,0) as transfere_access from sys_section_component_master where section_component_id= " & current_section_component_id

            Dim cmd As New SqlCommand(st, Connect)

            Dim dt As New DataTable
            dt.Load(cmd.ExecuteReader())
            If dt.Rows.Count > 0 Then
                Return dt.Rows(0)(0)
            End If
            Return False

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function
    Sub load_sys_company_branches_list(ByVal company_master_id As Integer)

    End Sub

    Sub load_sys_company_diagram(ByVal branch_master_id As Integer)
        Try
            dst_data = New DataSet

            Dim cnn As New SqlConnection
            cnn = Connect

            ' Two SELECTs are sent in one batch. Because the type parameter is always 6, the
            ' isnull fallback to the column itself only matters if that parameter were null.
            Dim st1 As String = "select isnull(require_guest,0) as require_guest ,price_list_master_id,img,company_diagram_id,branch_master_id,company_diagram_type_id,company_diagram_parent_id,company_diagram_en_name,company_diagram_ar_name,'old' as status  from sys_company_diagram where branch_master_id = @branch_master_id and company_diagram_type_id=isnull(@company_diagram_type_id,company_diagram_type_id) "

            st1 &= "select *,'old' as status  from sys_section_component_master where company_diagram_id in  ( select company_diagram_id from sys_company_diagram where branch_master_id = @branch_master_id)  "

            Dim cmd As New SqlCommand(st1, cnn)
            cmd.CommandType = CommandType.Text

            ' Both statements share @branch_master_id, so sections and their table components come
            ' from the same branch.
            cmd.Parameters.Add("@branch_master_id", branch_master_id)
            cmd.Parameters.Add("@company_diagram_type_id", 6)


            Dim dta As New SqlDataAdapter
            dta.SelectCommand = cmd

            ' The batch fills two result tables, named from the base name given here. They are
            ' renamed to "diagram" and "components" once the status query has run.
            dta.Fill(dst_data, "load_sys_company_diagram")

            ' Loads booking rows whose status id is 1. Load_conponents treats these as open
            ' bookings and links them to tables by section_component_id.
            st1 = "SELECT  pos_book_master.book_master_id, isnull(guest_count,0) as guest_count ,  pos_job_order_book.pos_job_order_book_status_id, pos_book_master.section_component_id, pos_job_order_book.branch_master_id, pos_job_order_book.job_order_id FROM         pos_job_order_book INNER JOIN                       pos_book_master ON pos_job_order_book.book_master_id = pos_book_master.book_master_id WHERE     (pos_job_order_book.pos_job_order_book_status_id IN (1))  ;"

            cmd = New SqlCommand(st1, cnn)
            cmd.CommandType = CommandType.Text
            Dim dta1 As New SqlDataAdapter(cmd)

            dta1.Fill(dst_data, "status")
            ' Later code looks tables up only by these names, so the rename must follow both Fill
            ' calls and stay in this order: diagram first, components second.
            dst_data.Tables(0).TableName = "diagram"
            dst_data.Tables(1).TableName = "components"

            Dim dname As String

            ' The section buttons show Arabic or English captions to match
            ' default_language_master_id.
            If default_language_master_id = language_master.Arabic Then
                dname = "company_diagram_ar_name"
            Else
                dname = "company_diagram_en_name"

            End If
            ' Sections appear as a single row of up to 11 buttons. Set_DataSource binds them to
            ' dst_data, and their Item_Data rows are later passed to Select_Section.
            Usr_functions1.pos_function_button1.Column_Count = 11
            Usr_functions1.pos_function_button1.Row_Count = 1

            Usr_functions1.pos_function_button1.Set_DataSource(dst_data, dname, Usr_functions1.pos_function_button1.BackColor, pos_function_button.Browsmode.Table_Sections)


        Catch ex As Exception
            MsgBox(ex)

        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the whole view in a fixed order. Load the data, load the table photos into
    ''' img_tables, then select the first section button and draw its tables. Load_conponents reads
    ''' the selected cell's "img", so the selection has to come before Select_Section.
    ''' </summary>
    Sub init_tables()
        load_sys_company_diagram(mymodule.branch_master_id)

        Call load_sys_section_photo_master(1)

        If Usr_functions1.pos_function_button1.Items.Count > 0 Then
            Usr_functions1.pos_function_button1.SelectedCell = Usr_functions1.pos_function_button1.Items(0)

        End If

        ' Always opens on the first section row, whichever section was shown before the reload.
        If Usr_functions1.pos_function_button1.dtItems.Tables(0).Rows.Count > 0 Then
            Select_Section(Usr_functions1.pos_function_button1.dtItems.Tables(0).Rows(0))
        End If


    End Sub

    Private Sub frm_select_tables_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Each action button is shown only when the first privilege row of the current employee
        ' allows it. The Split and Transfer handlers also check privileges again at click time.
        btn_reprint.Visible = get_emp_privilage(Privilage_parameters.Allow_reprint_receipt)(0)("sys_privilage_value")
        btn_split.Visible = get_emp_privilage(Privilage_parameters.Splite_Order)(0)("sys_privilage_value")
        btn_merge.Visible = get_emp_privilage(Privilage_parameters.Merge_Order)(0)("sys_privilage_value")
        btn_transfere.Visible = get_emp_privilage(Privilage_parameters.Allow_Transfere_Tables_in_Dine_In)(0)("sys_privilage_value")

        load_sys_company_branches_list(company_master_id)
        init_tables()
    End Sub

    ''' <summary>
    ''' Adds every photo returned by the stored procedure to img_tables, keyed by photo_id. Load_Pic
    ''' turns the stored bytes into an image.
    ''' </summary>
    Sub load_sys_section_photo_master(ByVal section_component_type_id As Integer)
        Try

            Dim st As String
            st = "load_sys_section_photo_master"

            Dim cmd As New SqlCommand(st, Connect)
            cmd.CommandType = CommandType.StoredProcedure

            cmd.Parameters.Add("@section_component_type_id", section_component_type_id)

            Dim dta As New SqlDataAdapter(cmd)
            Dim dst As New DataSet

            dta.Fill(dst, "load_sys_section_photo_master")
            For Each dr As DataRow In dst.Tables(0).Rows

                img_tables.Images.Add(dr("photo_id"), Load_Pic(dr("photo")))
            Next
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)

        End Try
    End Sub

    Public Property Tables As List(Of Dine_Table)
    Public Property Focused_Table As Dine_Table
    Public Property Selected_Table As Dine_Table

    ''' <summary>
    ''' Centres text both ways and trims it with an ellipsis. It is shared by the table names and
    ''' the guest-count badges.
    ''' </summary>
    Dim str_format As New StringFormat


    ''' <summary>
    ''' Off-screen rendering of the current section. The Paint handler copies it and draws only
    ''' focus and selection outlines on top, so hovering does not redraw the tables.
    ''' </summary>
    Dim bit As Bitmap

    ''' <summary>
    ''' Rebuilds Tables and the bitmap for one section. The drawing order is: white background, then
    ''' the section's background image, then for each table a red fill if it is booked, its image, a
    ''' split icon, a guest badge and finally its name. Later layers cover earlier ones inside the
    ''' same Rect.
    ''' </summary>
    Sub Load_conponents(ByVal company_diagram_id As Integer)
        Try
            Tables = New List(Of Dine_Table)
            str_format.Alignment = StringAlignment.Center
            str_format.LineAlignment = StringAlignment.Center
            str_format.Trimming = StringTrimming.EllipsisPath

            ' The new bitmap is sized to the current canvas, and the previous one is disposed only
            ' after it has been replaced. This keeps the Paint handler from ever seeing a disposed
            ' image through bit.
            Dim old_bit As Bitmap = bit
            bit = New Bitmap(UserControl11.Width, UserControl11.Height)
            If Not IsNothing(old_bit) Then old_bit.Dispose()
            Dim gh = Graphics.FromImage(bit)
            gh.Clear(Color.White)
            gh.SmoothingMode = Drawing2D.SmoothingMode.HighQuality

            If Not IsNothing(Usr_functions1.pos_function_button1.SelectedCell) Then


                If Not IsNothing(Usr_functions1.pos_function_button1.SelectedCell.Item_Data) Then
                    If Not IsDBNull(Usr_functions1.pos_function_button1.SelectedCell.Item_Data("img")) Then
                        gh.DrawImage(Load_Pic(Usr_functions1.pos_function_button1.SelectedCell.Item_Data("img")), bit.GetBounds(GraphicsUnit.Display))

                    End If
                End If


            End If

            ' Only components of the requested section are drawn. An empty img value gives an
            ' empty resource name, and GetTableImage then returns Nothing, so no image is drawn
            ' for that table.
            For Each dr As DataRow In dst_data.Tables("components").Select("company_diagram_id= " & company_diagram_id)
                Dim bt As Bitmap
                bt = Nothing
                bt = GetTableImage(IsNull(dr("img"), ""))

                Dim tbl As New Dine_Table
                With tbl
                    .ID = dr("section_component_id")
                    .Name = dr("section_component_en_caption")
                    .Rect = New Rectangle(dr("loc_x"), dr("loc_y"), dr("size_width"), dr("size_height"))

                    ' dr_2 holds every open booking for this table. Two rows with guest_count 2
                    ' and 3 give Guest_No = 5, because Compute sums guest_count across all of
                    ' them.
                    If dst_data.Tables("status").Rows.Count > 0 Then
                        Dim dr_2() = dst_data.Tables("status").Select("section_component_id=" & dr("section_component_id"))
                        If dr_2.Length > 0 Then

                            Dim gst_no As Integer = dst_data.Tables("status").Compute("sum(guest_count)", "section_component_id=" & dr("section_component_id"))
                            .Guest_No = gst_no

                            .Data = dr_2


                            ' dr_2 was filtered on this same id, so any table with at least one
                            ' open booking row is marked "B".
                            If dr("section_component_id") = dr_2(0)("section_component_id") Then
                                .Status = "B"
                            End If


                        End If
                        ' More than one open booking on one table means the bill was split. This
                        ' sets the flag that draws the split icon and opens the bill chooser on
                        ' click.
                        If dr_2.Length > 1 Then
                            tbl.Splited = True
                        End If

                    End If
                End With
                Tables.Add(tbl)
                If tbl.Status = "B" Then
                    gh.FillRectangle(Brushes.Red, tbl.Rect)
                End If
                If Not IsNothing(bt) Then
                    gh.DrawImage(bt, tbl.Rect)

                End If
                If tbl.Splited Then
                    ' The white square keeps the 16x16 split icon readable on top of the red fill
                    ' and the table image.
                    gh.FillRectangle(Brushes.White, New Rectangle(tbl.Rect.X, tbl.Rect.Y, 16, 16))


                    gh.DrawImage(My.Resources.icons8_split_vertical_16, New Rectangle(tbl.Rect.X, tbl.Rect.Y, 16, 16))
                End If
                If tbl.Guest_No > 0 Then
                    ' The guest badge sits in the bottom-left 16x16 corner. For a Rect at (100,50)
                    ' sized 80x60, it is drawn at (100,94,16,16).
                    gh.FillEllipse(Brushes.Black, New Rectangle(tbl.Rect.X, tbl.Rect.Y + tbl.Rect.Height - 16, 16, 16))

                    gh.DrawString(tbl.Guest_No, Me.Font, New SolidBrush(Color.White), New Rectangle(tbl.Rect.X, tbl.Rect.Y + tbl.Rect.Height - 16, 16, 16), str_format)
                End If

                gh.DrawString(tbl.Name, Me.Font, Brushes.Black, tbl.Rect, str_format)


            Next

            gh.Dispose()
            ' Refresh makes the Paint handler copy the new bitmap to the screen right away.
            UserControl11.Refresh()
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub
    Public Property Require_Guest As Boolean
    ''' <summary>
    ''' Expects a row from the "diagram" table, as it reads company_diagram_id, price_list_master_id
    ''' and require_guest. Draws that section and records its price list and guest-count rule for
    ''' the caller and for the final selection step.
    ''' </summary>
    Sub Select_Section(ByVal dr As DataRow)

        If Not IsNothing(dr) Then


            If dst_data.Tables.Count > 0 Then


                If dst_data.Tables("diagram").Rows.Count > 0 Then
                    Call Load_conponents(dr("company_diagram_id"))
                    ' IsNull is given default_price_list as its fallback argument, for a section
                    ' without its own price list.
                    Selected_Price_list = IsNull(dr("price_list_master_id"), default_price_list)
                    Require_Guest = IsNull(dr("require_guest"), 0)

                End If
            End If

        End If


    End Sub

    ''' <summary>
    ''' Fires when a section button is picked. The button's row becomes the section to draw.
    ''' </summary>
    Private Sub Usr_functions1_Selected_Group(ByVal e As pos_function_button.Item) Handles Usr_functions1.Selected_Group
        Select_Section(e.Item_Data)
    End Sub

    Private Sub btn_exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_exit.Click
        DialogResult = DialogResult.Cancel
    End Sub
    ''' <summary>
    ''' Turns stored image bytes into a Bitmap. An empty array gives Nothing. The image is copied
    ''' into a second Bitmap so the memory stream and the stream-based bitmap can be disposed; GDI+
    ''' needs the source stream kept open for as long as a bitmap built from it is in use.
    ''' </summary>
    Function Load_Pic(ByVal b() As Byte) As Image
        Try
            If Not IsDBNull(b) Then
                If b.Length > 0 Then
                    Dim startPicStream As New IO.MemoryStream(b, True)
                    startPicStream.Write(b, 0, b.Length)


                    Dim inner_bt As New Drawing.Bitmap(startPicStream)
                    Dim bt As New Drawing.Bitmap(inner_bt)
                    inner_bt.Dispose()
                    startPicStream.Dispose()


                    Return bt
                Else
                    Return Nothing
                End If
            Else
                Return Nothing
            End If
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' Looks up a table image by name in the tables_res resources. A name that is not found or
    ''' fails to load gives Nothing, which callers treat as "draw no image".
    ''' </summary>
    Public Function GetTableImage(ByVal nm As String) As Bitmap
        Try
            Return My.Resources.tables_res.ResourceManager.GetObject(nm)
        Catch ex As Exception
            Return Nothing
        End Try

    End Function
    ''' <summary>
    ''' Draws the cached floor plan, then a black outline around the hovered table and a red outline
    ''' around the clicked one. A table that is both gets the red outline on top.
    ''' </summary>
    Private Sub pnl_section_ground_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles UserControl11.Paint
        If Not IsNothing(bit) Then
            e.Graphics.DrawImage(bit, 0, 0)
        End If
        If Not IsNothing(Focused_Table) Then
            e.Graphics.DrawRectangle(Pens.Black, Focused_Table.Rect)
        End If
        If Not IsNothing(Selected_Table) Then
            e.Graphics.DrawRectangle(Pens.Red, Selected_Table.Rect)
        End If

    End Sub

    Private Sub pnl_section_ground_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles UserControl11.MouseMove
        If Not IsNothing(Tables) Then
            ' The hit test includes both edges, so a Rect at X=100 with Width=80 matches X from
            ' 100 to 180. Find returns the first match in list order, so where rectangles overlap,
            ' the table loaded earlier wins.
            Dim tbl As Dine_Table = Tables.Find(Function(m) e.X >= m.Rect.X And e.X <= m.Rect.X + m.Rect.Width And e.Y >= m.Rect.Y And e.Y <= m.Rect.Y + m.Rect.Height)
            If Not IsNothing(tbl) Then
                Focused_Table = tbl
            Else
                Focused_Table = Nothing

            End If
        End If
        ' Repaints on every mouse move so the focus outline follows the pointer.
        UserControl11.Refresh()

    End Sub

    Private Sub UserControl11_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles UserControl11.MouseDown

        If Not IsNothing(Tables) Then
            Dim tbl As Dine_Table = Tables.Find(Function(m) e.X >= m.Rect.X And e.X <= m.Rect.X + m.Rect.Width And e.Y >= m.Rect.Y And e.Y <= m.Rect.Y + m.Rect.Height)
            If Not IsNothing(tbl) Then
                ' Selected_Table is set before the event is raised. The Table_Selected handler
                ' relies on this when it writes Selected_Table.Guest_No.
                Selected_Table = tbl
                RaiseEvent Table_Selected(tbl)


            Else
                Selected_Table = Nothing
            End If
        End If

    End Sub

    ''' <summary>
    ''' Orders gathered across clicks for Merge (two booked tables) or Transfer (the orders of one
    ''' booked table). Any change to Selected_Function sets it back to Nothing.
    ''' </summary>
    Public Property MergeTables As List(Of Dine_Table)

    Public Property open_drawer_master_id As Integer

    ''' <summary>
    ''' Saves tbl.Guest_No to the first booking row of the table only. The row must match both
    ''' book_master_id and section_component_id, so tbl.Data must not be empty.
    ''' </summary>
    Sub update_quest_no(ByVal tbl As Dine_Table)
        Try
            Dim st As String
            st = "update pos_book_master set guest_count=@guest_count where book_master_id=@book_master_id and section_component_id=@section_component_id;"

            Dim cmd As New SqlCommand(st, Connect)
            cmd.CommandType = CommandType.Text


            cmd.Parameters.Add("@section_component_id", tbl.ID)
            cmd.Parameters.Add("@book_master_id", tbl.Data(0)("book_master_id"))
            cmd.Parameters.Add("@guest_count", tbl.Guest_No)

            cmd.ExecuteNonQuery()


            cmd.Dispose()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Moves a booking to another table by changing its section_component_id. The order rows
    ''' themselves are not changed here.
    ''' </summary>
    Sub Transfere_Table(ByVal book_master_id As String, ByVal section_component_id As String)
        Try
            Dim st As String


            st = "update pos_book_master set  section_component_id=@section_component_id where book_master_id=@book_master_id;"

            Dim cmd As New SqlCommand(st, Connect)
            cmd.CommandType = CommandType.Text

            cmd.Parameters.Add("@section_component_id", section_component_id)
            cmd.Parameters.Add("@book_master_id", book_master_id)

            cmd.ExecuteNonQuery()


            cmd.Dispose()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub frm_select_tables_Table_Selected(ByVal tbl As Dine_Table) Handles Me.Table_Selected
        ' Each branch below handles a special action and exits. Only None and Join reach the plain
        ' selection logic after the Select Case.
        Select Case Selected_Function
            Case TableFunctions.RePrint
                If IsNothing(tbl.Data) Then
                    Exit Sub
                End If
                ' A split table has several bills, so the chooser is opened for viewing only, with
                ' its select button hidden. A single bill is loaded and printed as one "Bill
                ' Copy". The canvas is disabled during printing so no other table can be clicked.
                If tbl.Splited = True Then
                    Dim frm As New frm_splited_bill
                    frm.btn_select.Visible = False
                    frm.Bills = tbl.Data
                    frm.ShowDialog()
                Else

                    Dim frm_w As New frm_pleasewait
                    frm_w.Label1.Text = "Please wait untill printing ..."
                    frm_w.Show(Me)
                    UserControl11.Enabled = False

                    Dim orderDataSet = load_pos_job_order(tbl.Data(0)("job_order_id"), Nothing, Nothing, tbl.Data(0)("branch_master_id"), Connect, False)
                    Dim psp = New MelriLio.Print_ticket(orderDataSet, "Bill Copy")
                    psp.print_receipt(1)
                    GC.Collect()
                    frm_w.Close()
                    UserControl11.Enabled = True

                End If
                UserControl11.Enabled = True
                Selected_Function = TableFunctions.None
                Exit Sub

            Case TableFunctions.Guest
                If IsNothing(tbl.Data) Then
                    Exit Sub
                End If
                ' Guest counts are edited only on booked tables. The dialog is prefilled from the
                ' first booking row.
                If tbl.Status <> "B" Then
                    Exit Sub
                End If
                Dim x As New frm_qty
                Select Case default_language_master_id
                    Case language_master.Arabic
                        x.Label1.Text = "ادخل عدد الضيوف؟"
                    Case language_master.English
                        x.Label1.Text = "Enter Count Of Guest?"
                End Select
                x.TextBox1.Text = tbl.Data(0)("guest_count")
                If x.ShowDialog = Windows.Forms.DialogResult.OK Then
                    tbl.Guest_No = x.TextBox1.Text
                    update_quest_no(tbl)
                    ' The data is reloaded so the badge shows the saved value. The view then
                    ' returns to the first section.
                    load_sys_company_diagram(mymodule.branch_master_id)
                    Select_Section(Usr_functions1.pos_function_button1.dtItems.Tables(0).Rows(0))


                End If

                Selected_Function = TableFunctions.None
                Exit Sub
            Case TableFunctions.Transfere
                ' Transfer takes two clicks. The first click, on a booked table, loads each of its
                ' orders into MergeTables and then stops at the tbl.Data check below. The second
                ' click, on a table with no bookings, moves every gathered booking to that table.
                If Not IsNothing(tbl.Data) Then
                    If tbl.Status = "B" Then
                        MergeTables = New List(Of Dine_Table)

                        For Each dr In tbl.Data
                            Dim orderDataSet = load_pos_job_order(dr("job_order_id"), Nothing, Nothing, dr("branch_master_id"), Connect, False)
                            Dim dine As New frm_select_tables.Dine_Table
                            dine.Order_DataSet = orderDataSet
                            MergeTables.Add(dine)
                        Next


                    End If


                End If
                If IsNothing(MergeTables) Then
                    Exit Sub
                End If
                If MergeTables.Count < 1 Then
                    Exit Sub

                End If

                If Not IsNothing(tbl.Data) Then
                    Exit Sub

                End If


                For Each dt In MergeTables
                    ' The booking id comes from the "booking" table of the loaded order, not from
                    ' the status row.
                    Dim book_master_id As String = dt.Order_DataSet.Tables("booking").Rows(0)("book_master_id")
                    Call Transfere_Table(book_master_id, tbl.ID)
                Next

                MsgBox("Transfered Successfully")
                MergeTables = Nothing
                Selected_Function = TableFunctions.None
                load_sys_company_diagram(mymodule.branch_master_id)
                Select_Section(Usr_functions1.pos_function_button1.dtItems.Tables(0).Rows(0))
                Exit Sub

            Case TableFunctions.Split


                Try
                    If Not IsNothing(tbl.Data) Then
                        ' An employee without the split privilege must pass the privilege login.
                        ' Cancelling that login leaves Split mode.
                        If Not CBool(get_emp_privilage(Privilage_parameters.Splite_Order)(0)("sys_privilage_value")) Then


                            Dim pr As New frm_privilage_login
                            pr.Privilage_parameters = Privilage_parameters.Splite_Order
                            If pr.ShowDialog = Windows.Forms.DialogResult.OK Then
                                pr.selectd_emp_id = pr.selectd_emp_id

                            Else
                                Selected_Function = TableFunctions.None

                                Exit Sub
                            End If


                        End If


2:
                        Dim fr = New frm_split_job_order With {.Return_type = frm_split_job_order.ReturnType.[Not_Paid], .open_drawer_master_id = Me.open_drawer_master_id}
                        Dim orderDataSet = load_pos_job_order(tbl.Data(0)("job_order_id"), Nothing, Nothing, tbl.Data(0)("branch_master_id"), Connect, False)
                        ' Discount and service charge are set to zero and the current shift is
                        ' stamped on the order before it is split. AcceptChanges makes these edits
                        ' the rows' original values before the split form receives the data.
                        orderDataSet.Tables(0).Rows(0)("job_order_discount") = 0
                        orderDataSet.Tables(0).Rows(0)("job_order_service_charge") = 0
                        orderDataSet.Tables(0).Rows(0)("pos_shift_id") = pos_shift_id

                        orderDataSet.AcceptChanges()
                        fr.Usr_bill2.load_new(orderDataSet, tbl.Data(0)("branch_master_id"))
                        fr.ShowDialog()
                        ' The selected section's index is saved before the reload so the same
                        ' section is shown again. The reload replaces the button items.
                        Dim idx = Usr_functions1.pos_function_button1.SelectedCell.Index

                        load_sys_company_diagram(mymodule.branch_master_id)
                        If Usr_functions1.pos_function_button1.Items.Count > 0 Then
                            Usr_functions1.pos_function_button1.FocusedCell = Usr_functions1.pos_function_button1.Items(idx)

                            Usr_functions1.pos_function_button1.SelectedCell = Usr_functions1.pos_function_button1.Items(idx)
                            Usr_functions1_Selected_Group(Usr_functions1.pos_function_button1.SelectedCell)
                            Selected_Table = Nothing
                        End If

                        Selected_Function = TableFunctions.None
                    Else
                        MsgBox("There is no open order to split in selected table!")
                        Selected_Function = TableFunctions.None
                    End If
                    Exit Sub

                Catch ex As Exception
                    MsgBox(ex)
                    Selected_Function = TableFunctions.None
                    Exit Sub
                End Try
            Case TableFunctions.Merge
                ' Merge gathers two booked tables. The first table's order absorbs the "tran" and
                ' "modifiers" rows of the second, and only happens once the second table is
                ' clicked.
                If IsNothing(tbl.Data) Then
                    Exit Sub
                End If
                If tbl.Status <> "B" Then
                    Exit Sub
                End If
                If IsNothing(MergeTables) Then
                    MergeTables = New List(Of Dine_Table)
                End If
                Dim orderDataSet = load_pos_job_order(tbl.Data(0)("job_order_id"), Nothing, Nothing, tbl.Data(0)("branch_master_id"), Connect, False)
                tbl.Order_DataSet = orderDataSet
                MergeTables.Add(tbl)
                If MergeTables.Count = 2 Then

                    Dim m_job_order_id As Integer = MergeTables(0).Order_DataSet.Tables("order").Rows(0)("job_order_id")
                    Dim m_branch_master_id As Integer = MergeTables(0).Order_DataSet.Tables("order").Rows(0)("branch_master_id")

                    MergeTables(0).Order_DataSet.Tables("tran").Merge(MergeTables(1).Order_DataSet.Tables("tran"), True)
                    MergeTables(0).Order_DataSet.Tables("modifiers").Merge(MergeTables(1).Order_DataSet.Tables("modifiers"), True)

                    ' Rows brought in from the second order are stamped with the first order's ids
                    ' and marked "new" and already printed. For example, a row of job 57 merged
                    ' into job 42 becomes job 42.
                    For Each dr As DataRow In MergeTables(0).Order_DataSet.Tables("tran").Select("job_order_id<>" & m_job_order_id)
                        dr("job_order_id") = m_job_order_id
                        dr("branch_master_id") = m_branch_master_id
                        dr("status") = "new"
                        dr("printed") = True
                    Next
                    MergeTables(0).Order_DataSet.AcceptChanges()

                    ' Stores the absorbed order as "job_order_id|branch_master_id", for example
                    ' "57|2", before the merged order is submitted in SubmitMode.Merge.
                    MergeOrderDetails = MergeTables(1).Order_DataSet.Tables("order").Rows(0)("job_order_id") & "|" & MergeTables(1).Order_DataSet.Tables("order").Rows(0)("branch_master_id")

                    submit_job_order(Connect, MergeTables(0).Order_DataSet, 0D, 0D, pos_job_order_type_id.Sales_order, open_drawer_master_id, False, Nothing, False, SubmitMode.Merge)
                    MsgBox("Merged Successfully")
                    ' init_tables reloads the data and redraws from the first section, so the two
                    ' old tables show the combined order.
                    init_tables()
                    MergeTables = Nothing
                    Selected_Function = TableFunctions.None
                End If
                Exit Sub

        End Select

        ' Plain selection of a booked table returns its existing order. A split table first asks
        ' which bill to open; cancelling that reloads the plan instead of closing the form.
        If tbl.Status = "B" Then
            If dst_data.Tables("status").Rows.Count > 0 Then
                Dim dr_2() = dst_data.Tables("status").Select("section_component_id=" & tbl.ID)
                If dr_2.Length > 0 Then
                    If tbl.ID = dr_2(0)("section_component_id") Then
                        If tbl.Splited Then
                            Dim fm As New frm_splited_bill
                            fm.Bills = tbl.Data
                            If fm.ShowDialog = Windows.Forms.DialogResult.OK Then
                                Selected_Order = New MyOrder
                                Selected_Order.job_order_id = fm.Job_Order_Id
                                Selected_Order.branch_master_id = fm.Branch_Master_id
                                DialogResult = Windows.Forms.DialogResult.OK
                            Else

                                load_sys_company_diagram(mymodule.branch_master_id)
                                Select_Section(Usr_functions1.pos_function_button1.dtItems.Tables(0).Rows(0))

                            End If
                        Else
                            Selected_Order = New MyOrder

                            Selected_Order.job_order_id = dr_2(0)("job_order_id")
                            Selected_Order.branch_master_id = dr_2(0)("branch_master_id")

                            DialogResult = Windows.Forms.DialogResult.OK
                        End If
                        Exit Sub
                    End If

                End If
            End If
        End If


        ' A caller already tied to a table and an order, clicking a different table, counts as a
        ' transfer. When strict transfer is set for the current table and the employee lacks the
        ' privilege, the privilege login must succeed before the new table is accepted.
        If current_section_component_id <> tbl.ID And current_section_component_id > 0 And Job_Order_Id > 0 Then
            If get_Strict_transfer() Then


                If Not CBool(get_emp_privilage(Privilage_parameters.Allow_Transfere_Tables_in_Dine_In)(0)("sys_privilage_value")) Then

                    Dim pr As New frm_privilage_login
                    pr.Privilage_parameters = Privilage_parameters.Allow_Transfere_Tables_in_Dine_In
                    If pr.ShowDialog = Windows.Forms.DialogResult.OK Then
                        current_section_component_id = tbl.ID
                        selected_table_name = tbl.Name

                        DialogResult = Windows.Forms.DialogResult.OK
                    End If
                Else
                    current_section_component_id = tbl.ID
                    selected_table_name = tbl.Name

                    DialogResult = Windows.Forms.DialogResult.OK

                End If
            Else
                current_section_component_id = tbl.ID
                selected_table_name = tbl.Name

                DialogResult = Windows.Forms.DialogResult.OK

            End If

        Else
            ' A free table chosen for a new order asks for a guest count when the section requires
            ' one and none is set. Cancelling that dialog keeps the form open.
            If Require_Guest Then
                If tbl.Guest_No = 0 Then


                    Dim x As New frm_qty
                    Select Case default_language_master_id
                        Case language_master.Arabic
                            x.Label1.Text = "ادخل عدد الضيوف؟"
                        Case language_master.English
                            x.Label1.Text = "Enter Count Of Guest?"
                    End Select

                    If x.ShowDialog <> Windows.Forms.DialogResult.OK Then
                        Exit Sub
                    Else
                        tbl.Guest_No = x.TextBox1.Text

                    End If
                End If
            End If
            current_section_component_id = tbl.ID
            selected_table_name = tbl.Name
            ' Selected_Table is the object MouseDown just stored, so the entered count travels
            ' with it to the caller.
            Selected_Table.Guest_No = tbl.Guest_No

            DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub
    Public Event Table_Selected(ByVal tbl As Dine_Table)
    ''' <summary>
    ''' Changing the mode clears any gathered merge or transfer orders. It also disables every
    ''' control in grp_options except the active mode's button, so a second click on that button can
    ''' leave the mode. None enables them all again.
    ''' </summary>
    Property Selected_Function As TableFunctions
        Get
            Return tblfunctions
        End Get
        Set(value As TableFunctions)
            tblfunctions = value
            MergeTables = Nothing
            For Each ctrl As Control In grp_options.Controls
                ctrl.Enabled = False
                Select Case tblfunctions

                    Case TableFunctions.Join
                        btn_join.Enabled = True
                    Case TableFunctions.Merge

                        btn_merge.Enabled = True
                    Case TableFunctions.RePrint
                        btn_reprint.Enabled = True
                    Case TableFunctions.Split
                        btn_split.Enabled = True
                    Case TableFunctions.Transfere
                        btn_transfere.Enabled = True
                    Case TableFunctions.Guest
                        btn_guest.Enabled = True
                    Case TableFunctions.None
                        ctrl.Enabled = True
                End Select
            Next
        End Set
    End Property
    Dim tblfunctions As TableFunctions = TableFunctions.None
    ''' <summary>
    ''' Each action button toggles its mode. Clicking the active button returns to None; otherwise
    ''' its mode replaces the current one.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_reprint.Click
        If Selected_Function = TableFunctions.RePrint Then
            Selected_Function = TableFunctions.None

        Else
            Selected_Function = TableFunctions.RePrint
        End If
    End Sub

    Private Sub btn_split_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_split.Click
        If Selected_Function = TableFunctions.Split Then
            Selected_Function = TableFunctions.None

        Else
            Selected_Function = TableFunctions.Split
        End If
    End Sub

    Private Sub btn_merge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_merge.Click
        If Selected_Function = TableFunctions.Merge Then
            Selected_Function = TableFunctions.None

        Else
            Selected_Function = TableFunctions.Merge
        End If
    End Sub

    Private Sub btn_join_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_join.Click
        If Selected_Function = TableFunctions.Join Then
            Selected_Function = TableFunctions.None

        Else
            Selected_Function = TableFunctions.Join
        End If
    End Sub

    Private Sub btn_transfere_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_transfere.Click
        If Selected_Function = TableFunctions.Transfere Then
            Selected_Function = TableFunctions.None

        Else
            Selected_Function = TableFunctions.Transfere
        End If
    End Sub
    Private WithEvents btn As Button
    Private Sub Usr_functions1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Usr_functions1.Load

    End Sub

    Private Sub UserControl11_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles UserControl11.Load

    End Sub

    ''' <summary>
    ''' Same toggle for the guest-count mode used by the Guest branch of the Table_Selected handler.
    ''' </summary>
    Private Sub btn_guest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_guest.Click
        If Selected_Function = TableFunctions.Guest Then
            Selected_Function = TableFunctions.None

        Else
            Selected_Function = TableFunctions.Guest
        End If

    End Sub


End Class
