''' <summary>
''' Builds the main MenuStrip from the sys_pages rows that the current privilege type may see, and
''' opens forms when items are clicked. load_Pages resets the strip and the image list, loads the
''' icon bitmaps, queries the pages into the module field dst, and then calls filltree. filltree
''' adds a top-level item for each row whose parent_page_id is 1, and fillchildnodes recursively
''' hangs the matching rows beneath it. Every item carries a Page structure in its Tag, and items
''' that name a form are wired to btn_Click, which creates that form by type name from the entry
''' assembly. FillPages runs a similar query with a child count into dst_pages.
''' </summary>
Module mdl_mainform
    Dim dst As DataSet
    ''' <summary>
    ''' Filled by FillPages with each permitted page plus a counter column holding its number of
    ''' child pages.
    ''' </summary>
    Private _dst_pages As DataSet
    Public Property dst_pages() As DataSet
        Get
            Return _dst_pages
        End Get
        Set(ByVal value As DataSet)
            _dst_pages = value
        End Set
    End Property
    ''' <summary>
    ''' Walks the invariant-culture resource set behind My.Resources.pages_icon and adds each Bitmap
    ''' entry to img_list under its resource name, skipping any other entry type. A menu item whose
    ''' ImageKey equals a row's icon_name therefore shows that picture.
    ''' </summary>
    Public Sub load_page_icons(ByVal img_list As ImageList)
        Dim _ResourceManager As New System.Resources.ResourceManager(My.Resources.pages_icon.ResourceManager.BaseName, frm_new_main.GetType.Assembly)
        ' True creates the neutral set if it is not loaded yet, and False stops fallback to parent
        ' cultures.
        Dim _ResourceSet As System.Resources.ResourceSet = _ResourceManager.GetResourceSet(Globalization.CultureInfo.InvariantCulture, True, False)
        Dim iDict As System.Collections.IDictionaryEnumerator = _ResourceSet.GetEnumerator()
        While iDict.MoveNext()
            If TypeOf (iDict.Value) Is System.Drawing.Bitmap Then
                img_list.Images.Add(CStr(iDict.Key), iDict.Value)
            End If
        End While
    End Sub
    ''' <summary>
    ''' Returns True after filling dst_pages. On any exception it shows the message and falls
    ''' through to the default False.
    ''' </summary>
    Public Function FillPages() As Boolean
        Dim cn As SqlClient.SqlConnection = Nothing
        Try
            cn = Get_Connection()

            Dim cm As SqlClient.SqlCommand
            Dim da As SqlClient.SqlDataAdapter

            Dim str As String
            ' The subquery counts the sys_pages rows whose parent_page_id equals this row's
            ' page_id, so a page with three children gets counter 3. The outer filter keeps only
            ' pages listed in sys_page_privilage_master for the current privilege type, ordered by
            ' sort.
            str = "select *,(select count(*) from sys_pages where sys_pages.parent_page_id=sys_pages_2.page_id) as counter from sys_pages sys_pages_2 where  sys_pages_2.page_id in ( select page_id from sys_page_privilage_master where sys_privilage_type_id =@sys_privilage_type_id) order by sort"
            cm = New SqlClient.SqlCommand(str, cn)
            cm.CommandType = CommandType.Text
            cm.Parameters.Add("@sys_privilage_type_id", sys_privilage_type_id)

            da = New SqlClient.SqlDataAdapter(cm)
            dst_pages = New DataSet()
            da.Fill(dst_pages, "sys_pages_procedure")
            If IsNothing(cn) = False Then
                If cn.State = ConnectionState.Open Then
                    ' ClearAllPools empties every pooled connection in the process, not only this
                    ' one, before the close.
                    SqlClient.SqlConnection.ClearAllPools()
                    cn.Close()
                End If
                cn.Dispose()
            End If
            cm.Dispose()
            da.Dispose()
            Return True
        Catch ex As Exception
            ' On failure only the connection is disposed, and the command and adapter are left to
            ' the garbage collector.
            If IsNothing(cn) = False Then cn.Dispose()
            MsgBox(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' The order matters: the strip and image list are emptied and the icons reloaded before the
    ''' query, so that the ImageKey values set in filltree find their images. Returns filltree's
    ''' result, or False after an exception.
    ''' </summary>
    Public Function load_Pages(ByVal page_id As Integer, ByVal menu As MenuStrip, ByVal img_list As ImageList) As Boolean
      
        menu.Items.Clear()
        img_list.Images.Clear()
        menu.Height = 70
        img_list.ImageSize = New Drawing.Size(128, 128)
        menu.Items.Clear()
        load_page_icons(img_list)
        menu.ImageList = img_list

        menu.AutoSize = True
        ' Icons are stored at 128 by 128 in the list but drawn at 32 by 32 on the strip.
        menu.ImageScalingSize = New Drawing.Size(32, 32)
        menu.Refresh()
        Dim cn As SqlClient.SqlConnection = Nothing
        Try
            cn = Get_Connection()

            Dim cm As SqlClient.SqlCommand
            Dim da As SqlClient.SqlDataAdapter

            Dim str As String
            str = "select * from sys_pages where  page_id in ( select page_id from sys_page_privilage_master where sys_privilage_type_id =@sys_privilage_type_id) order by sort"
            cm = New SqlClient.SqlCommand(str, cn)
            cm.CommandType = CommandType.Text
            cm.Parameters.Add("@sys_privilage_type_id", sys_privilage_type_id)

            da = New SqlClient.SqlDataAdapter(cm)
            dst = New DataSet()
            da.Fill(dst, "sys_pages_procedure")
            If IsNothing(cn) = False Then
                If cn.State = ConnectionState.Open Then
                    SqlClient.SqlConnection.ClearAllPools()
                    cn.Close()
                End If
                cn.Dispose()
            End If
            cm.Dispose()
            da.Dispose()

            menu.Refresh()
            ' The menu is built only after the connection is closed, working purely from the
            ' filled DataSet.
            Return filltree(menu, dst)
        Catch ex As Exception
            If IsNothing(cn) = False Then cn.Dispose()
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Function
    ''' <summary>
    ''' Rows are scanned in sort order, and only those whose parent_page_id is 1 become top-level
    ''' items. Those items get no Click handler, so they only open their drop-downs.
    ''' </summary>
    Public Function filltree(ByVal menu As MenuStrip, ByVal ds As DataSet) As Boolean
        For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
            If IsNull(ds.Tables(0).Rows(i)!parent_page_id, 0) = 1 Then


                Dim btn_item As New ToolStripMenuItem
                Dim ic As Page
                ic.form_name = IsNull(ds.Tables(0).Rows(i)!form_name, Nothing)
                ic.Icon_id = ds.Tables(0).Rows(i)!page_id
                ic.icon_Name = IsNull(ds.Tables(0).Rows(i)!name, "")
                ic.image_name = IsNull(ds.Tables(0).Rows(i)!icon_name, "")

                ic.parent_icon_id = 1

                btn_item.Height = 150
                btn_item.Tag = ic
                btn_item.Name = IsNull(ds.Tables(0).Rows(i)!page_id, "")
                ' Text is read from the module field dst at the same row index i, so ds must be
                ' that same DataSet, as it is when load_Pages calls this, or the labels will not
                ' line up with the rows.
                btn_item.Text = dst.Tables(0).Rows(i)!name.ToString
                btn_item.ImageKey = IsNull(ds.Tables(0).Rows(i)!icon_name, "")
                btn_item.AutoSize = True
                btn_item.Size = New Drawing.Size(135, 55)


                btn_item.ImageAlign = ContentAlignment.MiddleLeft
                btn_item.TextAlign = ContentAlignment.MiddleRight

                menu.Items.Add(btn_item)
                myform.set_trans(btn_item, "myform")
                ' The child scan starts at the last row index, and fillchildnodes walks down to
                ' -1.
                Dim result As Integer = fillchildnodes(ds.Tables(0).Rows(i)!page_id, ds, ds.Tables(0).Rows.Count - 1, btn_item, btn_item.Name)

            End If
        Next
        menu.Refresh()
        Return True
    End Function
    ''' <summary>
    ''' Recursion stands in for a loop. Each call tests row counter against parentcode, attaches a
    ''' match under pTreeNode and recurses into it, then calls itself with counter - 1 for the same
    ''' parent. Because rows are tested from last to first but each match is appended, siblings end
    ''' up in reverse sort order. For example, children A (sort 1) and B (sort 2) show as B then A.
    ''' Stack depth grows with the row count.
    ''' </summary>
    Public Function fillchildnodes(ByVal parentcode As Integer, ByVal ds As DataSet, ByVal counter As Integer, ByVal pTreeNode As ToolStripMenuItem, ByVal key As Integer) As Long
        Dim result As Long
        If counter = -1 Then
            Return 1

        Else

            If IsNull(ds.Tables(0).Rows(counter)!parent_page_id, 0) = parentcode.ToString Then
            
                Dim menu_item As New ToolStripMenuItem
                menu_item.Name = ds.Tables(0).Rows(counter)!page_id
                menu_item.Text = IsNull(ds.Tables(0).Rows(counter)!name.ToString, "")
                menu_item.ImageKey = IsNull(ds.Tables(0).Rows(counter)!icon_name, Nothing)
                menu_item.AutoSize = True
                menu_item.Size = New Drawing.Size(135, 55)
                menu_item.ImageAlign = ContentAlignment.MiddleLeft
                menu_item.TextAlign = ContentAlignment.MiddleRight
                menu_item.Height = 150


                Dim ic As Page
                ic.form_name = IsNull(ds.Tables(0).Rows(counter)!form_name, "")
                ic.Icon_id = IsNull(ds.Tables(0).Rows(counter)!page_id, "")
                ic.icon_Name = IsNull(ds.Tables(0).Rows(counter)!name, "")
                ic.image_name = IsNull(ds.Tables(0).Rows(counter)!icon_name, "")
                ic.parent_icon_id = IsNull(ds.Tables(0).Rows(counter)!parent_page_id, "")
                menu_item.Tag = ic
                ' Only rows with a non-empty form_name get the click handler, and the others serve
                ' purely as sub-menu headers.
                If IsNull(ds.Tables(0).Rows(counter)!form_name, "") <> "" Then
                    AddHandler menu_item.Click, AddressOf btn_Click
                End If
                myform.set_trans(menu_item, "myform")

                pTreeNode.DropDownItems.Add(menu_item)
                ' Descends into this item's own children by rescanning the whole table from its
                ' last row.
                Dim result1 As Integer = fillchildnodes(ds.Tables(0).Rows(counter)!page_id, ds, ds.Tables(0).Rows.Count - 1, menu_item, menu_item.Name)

            End If

            ' Moves to the next lower row for the same parent, and counter -1 ends the chain.
            Dim result2 As Integer = fillchildnodes(parentcode, ds, counter - 1, pTreeNode, key)
        End If

        Return result
    End Function
    ''' <summary>
    ''' Stored in each menu item's Tag, and btn_Click reads form_name from it to pick the form to
    ''' open.
    ''' </summary>
    Public Structure Page
        Public Icon_id As Integer
        Public parent_icon_id As Integer
        Public icon_Name As String
        Public image_name As String
        Public form_name As String
        Public Group As String

    End Structure

    ''' <summary>
    ''' btn_Click is attached to this field's Click through Handles, and to each child menu item
    ''' through AddHandler in fillchildnodes.
    ''' </summary>
    Private WithEvents btn As New ToolStripMenuItem
    Private Sub btn_Click(sender As Object, e As EventArgs) Handles btn.Click
        Try

            ' Page is a structure, so s is a copy, and prefixing form_name below leaves the item's
            ' Tag unchanged for later clicks.
            Dim s As Page = sender.Tag
            If IsNothing(s.form_name) = False Then
                Select Case (s.form_name)
                    Case "frm_pos"
                        Dim foo As New Form


                        ' CreateInstance needs the full type name. For example, frm_pos in an
                        ' entry assembly named App becomes App.frm_pos, and Nothing comes back if
                        ' no such type exists.
                        s.form_name = System.Reflection.Assembly.GetEntryAssembly.GetName.Name & "." & s.form_name

                        Dim obj As Form = System.Reflection.Assembly.GetEntryAssembly.CreateInstance(s.form_name)

                        ' Reading Handle creates the window handle, and frmpos receives it before
                        ' the form is shown.
                        frmpos = obj.Handle
                        ' ShowDialog blocks until the POS form closes, and the form is then
                        ' disposed.
                        obj.ShowDialog()
                        obj.Dispose()
                    Case Else

                        Dim foo As New Form
                        s.form_name = System.Reflection.Assembly.GetEntryAssembly.GetName.Name & "." & s.form_name

                        Dim obj As Form = System.Reflection.Assembly.GetEntryAssembly.CreateInstance(s.form_name)


                        ' Every other form opens modeless and is not disposed here.
                        obj.Show()
                End Select

            End If
        Catch ex As Exception
            MsgBox(ex)
        End Try
    End Sub
End Module
