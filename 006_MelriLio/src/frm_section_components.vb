' Provides a designer for laying out table buttons inside sections of a branch, kept in memory
' until saved. load_sys_company_diagram fills dst_data with a "diagram" table of sections and a
' "components" table of table rows. Picking a section draws its components as buttons through
' Load_conponents. Edits by clicking, dragging, resizing or typing go straight into the matching
' component row, whose status column ('old', 'new' or 'delete') tells Save whether to insert,
' update or delete it. Save writes all of it in one transaction. Adding, editing and deleting
' sections go to the database at once, followed by a full reload.
Imports System.Data.SqlClient
Imports System.IO
Public Class frm_section_components
    Inherits myform
    Public Property Changed As Boolean

    ''' <summary>
    ''' The handlers that name this field in their Handles clauses get their button events from the
    ''' AddHandler calls in Load_conponents.
    ''' </summary>
    Private WithEvents btn As Button
    ''' <summary>
    ''' Holds the tables "diagram" and "components", both with an in-memory status column, and is
    ''' replaced on every load.
    ''' </summary>
    Public dst_data As DataSet
    ''' <summary>
    ''' Wraps the button currently picked for moving or resizing; btn_Click replaces it on each
    ''' pick.
    ''' </summary>
    Dim controlresize As New Control_resizable
    ''' <summary>
    ''' Kept at class level so that update_sys_section_component_master can roll back the
    ''' transaction that Save began.
    ''' </summary>
    Dim myTrans As SqlTransaction

    ''' <summary>
    ''' Gives the id of the section picked in the function buttons, read from the data row behind
    ''' the selected cell. With no selection, no row or an empty diagram table, res keeps its
    ''' default and 0 is returned.
    ''' </summary>
    Public Function company_diagram_id() As Integer
        Dim res As Integer
        If Not IsNothing(Usr_functions1.pos_function_button1.SelectedCell) AndAlso
        Not IsNothing(Usr_functions1.pos_function_button1.SelectedCell.Item_Data) _
        AndAlso dst_data.Tables.Count > 0 AndAlso dst_data.Tables("diagram").Rows.Count > 0 Then
            res = Usr_functions1.pos_function_button1.SelectedCell.Item_Data.Item("company_diagram_id")

        End If
        Return res
    End Function
    ''' <summary>
    ''' Works like company_diagram_id but returns the English name, and gives Nothing when no
    ''' section is picked.
    ''' </summary>
    Public Function company_diagram_name() As String
        Dim res As String

        If Not IsNothing(Usr_functions1.pos_function_button1.SelectedCell) AndAlso
        Not IsNothing(Usr_functions1.pos_function_button1.SelectedCell.Item_Data) _
         AndAlso dst_data.Tables.Count > 0 AndAlso dst_data.Tables("diagram").Rows.Count > 0 Then
            res = Usr_functions1.pos_function_button1.SelectedCell.Item_Data.Item("company_diagram_en_name")

        End If
        Return res
    End Function

    ''' <summary>
    ''' Sends both queries in one batch, so Fill returns two tables that are then renamed by
    ''' position. The first holds only sections of the fixed type 6 passed below, while the second
    ''' holds components of every section in the branch. The literal 'old' gives each row a status
    ''' column that later code changes to 'new' or 'delete'. Replacing dst_data here throws away any
    ''' unsaved edits.
    ''' </summary>
    Sub load_sys_company_diagram(branch_master_id As Integer)
        Try
            dst_data = New DataSet
            Dim con As New SqlConnection
            con = Connect

            Dim cmd_text As String
            cmd_text = "select isnull(require_guest,0) as require_guest,price_list_master_id,img,company_diagram_id,branch_master_id," _
                      & "company_diagram_type_id" _
                      & ",company_diagram_parent_id,company_diagram_en_name,company_diagram_ar_name" _
                      & ",'old' as status  from sys_company_diagram" _
                      & " where branch_master_id = @branch_master_id and company_diagram_type_id=isnull(@company_diagram_type_id,company_diagram_type_id) "
            cmd_text &= "select *,'old' as status  from sys_section_component_master" _
                         & " where company_diagram_id in " _
                         & " ( select company_diagram_id from sys_company_diagram" _
                         & " where branch_master_id = @branch_master_id)  "
            Dim com As New SqlCommand(cmd_text, con)
            com.CommandType = CommandType.Text
            com.Parameters.Add("@branch_master_id", branch_master_id)
            ' Since a value is always supplied, the isnull in the first query never falls back to
            ' matching every type.
            com.Parameters.Add("@company_diagram_type_id", 6)
            Dim da As New SqlDataAdapter
            da.SelectCommand = com

            da.Fill(dst_data, "load_sys_company_diagram")
            dst_data.Tables(0).TableName = "diagram"
            dst_data.Tables(1).TableName = "components"
            Dim display_language As String
            ' The picker shows the Arabic or English section name, depending on the default
            ' language.
            If default_language_master_id = language_master.Arabic Then
                display_language = "company_diagram_ar_name"
            Else
                display_language = "company_diagram_en_name"
            End If
            With Usr_functions1.pos_function_button1
                .Column_Count = 11
                .Row_Count = 1
                .Set_DataSource(dst_data, display_language,
                                 Usr_functions1.pos_function_button1.BackColor,
                                 pos_function_button.Browsmode.Table_Sections)
            End With
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub
    ''' <summary>
    ''' Runs when a section is picked. It shows the section's stored image as the design surface
    ''' background, or no background if the image is null or empty, and then rebuilds the buttons
    ''' for that section only.
    ''' </summary>
    Private Sub Usr_functions1_Selected_Group(ByVal e As pos_function_button.Item) Handles Usr_functions1.Selected_Group
        If Not IsNothing(e.Item_Data) AndAlso dst_data.Tables.Count > 0 AndAlso dst_data.Tables("diagram").Rows.Count > 0 Then
            UserControl11.BackgroundImage = Nothing
            Dim b() As Byte
            If Not IsDBNull(e.Item_Data.Item("img")) Then
                b = e.Item_Data.Item("img")
                If b.Length > 0 Then
                    Dim ms As New MemoryStream(b, True)
                    ms.Write(b, 0, b.Length)
                    UserControl11.BackgroundImageLayout = ImageLayout.Stretch
                    UserControl11.BackgroundImage = New Bitmap(ms)
                End If
            End If
            b = Nothing
            Load_conponents(e.Item_Data.Item("company_diagram_id"))
        End If
    End Sub
    ''' <summary>
    ''' The id is the largest section_component_id in the table, across all sections, plus one.
    ''' For example, ids 3 and 5 give 6, and an empty table gives 1. With non-negative ids the
    ''' result is larger than every id present, so the new row's Tag matches only that row. It is
    ''' only an in-memory key: Save sends 0 for "new" rows, and the insert leaves
    ''' section_component_id to the database.
    ''' </summary>
    Public Function get_new_section_component_id() As Integer
        Dim new_id As Integer = 0
        ' The new row is already in the table when this loop runs, and its null id counts as 0
        ' through IsNull, so it does not change the maximum.
        For Each r As DataRow In dst_data.Tables("components").Rows
            new_id = Math.Max(new_id, CInt(IsNull(r("section_component_id"), 0)))
        Next
        Return new_id + 1
    End Function
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        If Not IsNothing(Usr_functions1.pos_function_button1.SelectedCell) Then

            ' Rows.Add() puts the row into the table before its values are set, so
            ' get_new_section_component_id sees it. The "new" status makes Save insert the row,
            ' and the resource name picked in the combo is stored as its image key.
            Dim r As DataRow = dst_data.Tables("components").Rows.Add()
            r("company_diagram_id") = company_diagram_id()
            r("section_component_id") = get_new_section_component_id()
            r("section_component_type_id") = 1
            r("section_component_en_caption") = "New"
            r("section_component_ar_caption") = 0
            r("loc_x") = 10
            r("loc_y") = 10
            r("size_width") = 100
            r("size_height") = 100
            r("photo_id") = 1
            r("status") = "new"
            r("img") = MyCombobox1.SelectedItem
            Load_conponents(company_diagram_id)
        End If
    End Sub

    ''' <summary>
    ''' Handles clicks on the buttons made by Load_conponents. In delete mode a saved row is only marked
    ''' "delete" and the next Save removes it from the database; an unsaved "new" row is dropped from
    ''' the table. The button is disposed at once because Load_conponents is not rerun.
    ''' </summary>
    Private Sub btn_Click(sender As Object, e As EventArgs) Handles btn.Click
        Dim rs() As DataRow
        Dim ri As Integer

        If CheckBox1.Checked Then
            ' sender.tag holds the section_component_id set in Load_conponents. The filter also
            ' uses the current section, because the in-memory ids are only unique within the
            ' table.
            rs = dst_data.Tables("components").Select("section_component_id=" & sender.tag & " and company_diagram_id=" & company_diagram_id)
            For ri = 0 To rs.Length - 1
                If rs(ri)("status") = "new" Then
                    rs(ri).Delete()
                Else
                    rs(ri)("status") = "delete"
                End If
            Next
            ' AcceptChanges takes the Delete() calls out of the table for good, so a dropped "new"
            ' row is never seen again, even by Button3_Click's RejectChanges.
            dst_data.Tables("components").AcceptChanges()
            dst_data.AcceptChanges()

            sender.dispose()
        Else
            ' The old helper is disposed before a new one takes the clicked button, so only one
            ' button is in pick mode at a time.
            controlresize.Dispose()
            controlresize = New Control_resizable
            controlresize.Pick_control = sender
            sender.Focus()
            rs = dst_data.Tables("components").Select("section_component_id=" & sender.tag & " and company_diagram_id=" & company_diagram_id)
            ' Fills the editor fields from the row. Those fields write back through UpdateSelected
            ' only while they have focus.
            Read_Table_Information(rs(0))
        End If

    End Sub

    ''' <summary>
    ''' Loads the photos for the given component type from a stored procedure into img_tables, keyed
    ''' by photo_id. Rows with a null photo are skipped.
    ''' </summary>
    Sub load_sys_section_photo_master(section_component_type_id As Integer)
        Try
            Dim cmd_text As String
            cmd_text = "load_sys_section_photo_master"
            Dim cmd As New SqlCommand(cmd_text, Connect)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add("@section_component_type_id", section_component_type_id)
            Dim da As New SqlDataAdapter(cmd)
            Dim ds As New DataSet
            da.Fill(ds, "load_sys_section_photo_master")
            For Each e As DataRow In ds.Tables(0).Rows
                If Not IsDBNull(e("photo")) Then
                    img_tables.Images.Add(e("photo_id"), Load_Pic(e("photo")))
                End If
            Next
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub

    ''' <summary>
    ''' Looks up a bitmap by name in the tables_res resources. These names are the ones listed in
    ''' MyCombobox1 and kept in the components' img column.
    ''' </summary>
    Function GetTableImage(ByVal nm As String) As Bitmap
        Dim b As Bitmap
        Try

            b = My.Resources.tables_res.ResourceManager.GetObject(nm)

            'The resource exists and b contains it
        Catch e As Exception
            'The resource does not exist

            b = Nothing

        End Try
        Return b

    End Function

    ''' <summary>
    ''' Rebuilds the design surface from dst_data for one section. Each button's Tag keeps its
    ''' section_component_id so that the click, move and resize handlers can find the row again.
    ''' </summary>
    Sub Load_conponents(company_diagram_id As Integer)
        Try
            ' The loop runs backwards because disposing a control takes it out of Controls, which
            ' shifts the indexes of the controls after it.
            For i As Integer = UserControl11.Controls.Count - 1 To 0 Step -1
                If TypeOf UserControl11.Controls(i) Is Button Then UserControl11.Controls(i).Dispose()
            Next
            UserControl11.Controls.Clear()
            ' Rows marked 'delete' stay in the table until Save but are not drawn. Rows of other
            ' sections are left out.
            Dim comps() As DataRow = dst_data.Tables("components").Select("status <> 'delete' and company_diagram_id= " & company_diagram_id)
            For Each r As DataRow In comps
                Dim new_component As New Button
                new_component.Tag = r("section_component_id")
                new_component.FlatStyle = FlatStyle.Popup
                new_component.BackgroundImage = GetTableImage(IsNull(r("img"), ""))
                new_component.Text = IsNull(r("section_component_en_caption"), "")
                new_component.Location = New Point(IsNull(r("loc_x"), 0), IsNull(r("loc_y"), 0))
                ' Unlike the location, the size is read without IsNull, so a row with a null width
                ' or height fails here and the catch shows the error.
                new_component.Size = New Drawing.Size(r("size_width"), r("size_height"))
                new_component.BackColor = Color.Transparent

                With new_component
                    .FlatAppearance.BorderSize = 0
                    .BackgroundImageLayout = ImageLayout.Zoom

                End With
                UserControl11.Controls.Add(new_component)
                ' The handlers are attached only after Location and Size are set, so building the
                ' button does not write back to its row.
                AddHandler new_component.Click, AddressOf btn_Click
                AddHandler new_component.SizeChanged, AddressOf btn_SizeChanged
                AddHandler new_component.LocationChanged, AddressOf btn_LocationChanged
            Next
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Sub
    ''' <summary>
    ''' Turns stored image bytes into a Bitmap, or Nothing when they are empty. The outer Bitmap
    ''' copies the one read from the stream, so the result does not depend on that stream. After an
    ''' error the message is shown and the function returns Nothing.
    ''' </summary>
    Function Load_Pic(b As Byte()) As Image
        Try
            If Not IsDBNull(b) Then
                If b.Length > 0 Then
                    Dim ms As New MemoryStream(b, True)
                    ms.Write(b, 0, b.Length)
                    Return New Bitmap(New Bitmap(ms))
                Else
                    Return Nothing
                End If
            Else
                Return Nothing
            End If
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        End Try
    End Function

    ''' <summary>
    ''' Closing the form goes through Button3_Click, which rejects pending DataSet changes and sets
    ''' the dialog result to Cancel.
    ''' </summary>
    Private Sub frm_section_components_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Button3_Click(sender, New EventArgs)

    End Sub

    ''' <summary>
    ''' The order matters: the data must be loaded before Load_conponents can read the selected
    ''' section. If no section is picked, company_diagram_id() gives 0.
    ''' </summary>
    Private Sub frm_section_components_Load(sender As Object, e As EventArgs) Handles Me.Load
        load_sys_company_diagram(branch_master_id)
        load_sys_section_photo_master(1)
        Load_conponents(company_diagram_id())
        ' Lists every bitmap in the invariant tables_res resource set as a choice in MyCombobox1.
        ' tryParents is False, so only that set is read.
        Dim resources = New System.Resources.ResourceManager(My.Resources.tables_res.ResourceManager.BaseName, Me.GetType().Assembly)
        Dim resourceSet = resources.GetResourceSet(System.Globalization.CultureInfo.InvariantCulture, True, False)
        Dim enumerator = resourceSet.GetEnumerator()
        While enumerator.MoveNext()
            Dim resource = enumerator.Value

            If TypeOf resource Is Bitmap Then
                MyCombobox1.Items.Add(CStr(enumerator.Key))
            End If
        End While

    End Sub

    ''' <summary>
    ''' Copies the button's new position into its row. If no row matches, the index error is skipped
    ''' by On Error Resume Next and the row is left as it was.
    ''' </summary>
    Private Sub btn_LocationChanged(sender As Object, e As EventArgs) Handles btn.LocationChanged

        On Error Resume Next
        Dim c As DataRow = dst_data.Tables("components").Select("section_component_id=" & sender.tag & _
                                                                      " and company_diagram_id=" & _
                                                                      company_diagram_id)(0)
        c.Item("loc_x") = sender.left
        c.Item("loc_y") = sender.top

    End Sub

    ''' <summary>
    ''' Like btn_LocationChanged, but for width and height.
    ''' </summary>
    Private Sub btn_SizeChanged(sender As Object, e As EventArgs) Handles btn.SizeChanged
        On Error Resume Next
        Dim c As DataRow = dst_data.Tables("components").Select("section_component_id=" & sender.tag & _
                                                                     " and company_diagram_id=" & _
                                                                     company_diagram_id)(0)
        c.Item("size_width") = sender.width
        c.Item("size_height") = sender.height

    End Sub

    ''' <summary>
    ''' AcceptChanges comes first. Save goes by the status column, not by RowState, and on failure
    ''' the edits stay in memory while the form stays open.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_save.Click
        dst_data.AcceptChanges()
        If Not Save() Then Exit Sub
        MsgBox("Design saved", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        ' The reload gives saved rows their stored ids and status 'old'; the section stays picked.
        Dim cell = Usr_functions1.pos_function_button1.SelectedCell
        load_sys_company_diagram(branch_master_id)
        Usr_functions1.pos_function_button1.SelectedCell = cell
        Load_conponents(company_diagram_id)

    End Sub

    ''' <summary>
    ''' RejectChanges only undoes edits made since the last AcceptChanges, and most editing paths
    ''' here call AcceptChanges right away.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        dst_data.RejectChanges()
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub


    ''' <summary>
    ''' Fills the editor from a component row. The handlers of these controls act only when the
    ''' control has focus, so setting them here does not write back.
    ''' </summary>
    Sub Read_Table_Information(dr As DataRow)
        Try
            txt_name.Text = dr("section_component_en_caption")
            chk_strict_transfer.Checked = IsNull(dr("transfere_access"), 0)
            MyCombobox1.SelectedItem = IsNull(dr("img"), -1)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try


    End Sub

    ''' <summary>
    ''' Writes the editor values into the picked button's row and then rebuilds every button of the
    ''' section.
    ''' </summary>
    Sub Update_Selected_Table_Information()
        If Not IsNothing(controlresize.Pick_control) Then
            Dim cont As Control
            cont = controlresize.Pick_control
            Dim c As DataRow = dst_data.Tables("components").Select("section_component_id=" & cont.Tag & " and company_diagram_id =" & company_diagram_id)(0)

            c.Item("section_component_en_caption") = txt_name.Text
            c.Item("transfere_access") = chk_strict_transfer.Checked

            dst_data.AcceptChanges()
            Load_conponents(company_diagram_id)
        End If
    End Sub

    ''' <summary>
    ''' Not wired to any control by a Handles clause.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Applies the dialog's strict-transfer setting to every row of the current section, including
    ''' rows marked 'delete'. The dialog's size is applied only when its CheckBox1 is ticked. The
    ''' buttons are then rebuilt so the new sizes show.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

        Dim f As frm_apply_to_all_tables
        f = New frm_apply_to_all_tables

        If f.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim rs() As DataRow = dst_data.Tables("components").Select("company_diagram_id= " & company_diagram_id)
            For Each r As DataRow In rs
                r("transfere_access") = f.chk_strict_transfer.Checked
                If f.CheckBox1.Checked Then
                    r("size_width") = f.NumericUpDown1.Value
                    r("size_height") = f.NumericUpDown2.Value
                End If

            Next
            Load_conponents(company_diagram_id)
            dst_data.AcceptChanges()
        End If
    End Sub

    ''' <summary>
    ''' Unlike Update_Selected_Table_Information, this updates the picked button in place and does
    ''' not rebuild, so controlresize still holds a live control.
    ''' </summary>
    Sub UpdateSelected()

        If Not IsNothing(controlresize.Pick_control) Then
            Dim cont As Control
            cont = controlresize.Pick_control
            Dim c As DataRow = dst_data.Tables("components").Select("section_component_id=" & cont.Tag & " and company_diagram_id =" & company_diagram_id)(0)

            cont.Text = txt_name.Text
            cont.BackgroundImage = GetTableImage(IsNull(MyCombobox1.SelectedItem, ""))

            c.Item("section_component_en_caption") = txt_name.Text
            c.Item("transfere_access") = chk_strict_transfer.Checked
            c.Item("img") = MyCombobox1.SelectedItem

            dst_data.AcceptChanges()

        End If
    End Sub

    ''' <summary>
    ''' The Focused check lets only user input through, so values set from code, as in
    ''' Read_Table_Information, do not write back into the row.
    ''' </summary>
    Private Sub txt_name_TextChanged(sender As Object, e As EventArgs) Handles txt_name.TextChanged, chk_strict_transfer.CheckedChanged
        If sender.Focused Then
            UpdateSelected()
        End If
    End Sub

    Private Sub Button3_Click_1(sender As System.Object, e As System.EventArgs)
        Update_Selected_Table_Information()
    End Sub

    ''' <summary>
    ''' Not wired by a Handles clause here. It reads Changed. Yes saves and leaves the form open, No
    ''' closes it, and Cancel does nothing.
    ''' </summary>
    Private Sub btn_exit_Click(sender As Object, e As EventArgs)
        If Changed Then
            Select Case MsgBox("There is some changes , do you want to save it ?", MsgBoxStyle.YesNoCancel, MessageBoxIcon.None)
                Case Windows.Forms.DialogResult.Cancel

                Case Windows.Forms.DialogResult.Yes

                    Button2_Click(sender, e)
                    Exit Sub
                Case Windows.Forms.DialogResult.No
                    Me.Close()
            End Select
        Else
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Writes every section in the "diagram" table and then its components, all on one transaction
    ''' on Connect. It returns True only after Commit. Components of sections missing from the
    ''' "diagram" table, such as those of other types, are not written.
    ''' </summary>
    Function Save() As Boolean

        Dim cmd As SqlClient.SqlCommand
        cmd = Connect.CreateCommand


        cmd.CommandType = CommandType.StoredProcedure
        myTrans = Connect.BeginTransaction()
        cmd.Connection = Connect
        cmd.Transaction = myTrans

        Try

            For Each r As DataRow In dst_data.Tables(0).Rows
                cmd.Parameters.Clear()
                cmd.CommandType = CommandType.StoredProcedure
                cmd.CommandText = "update_sys_company_diagram"
                ' The parameter is InputOutput: "new" sections send 0, and the value read back
                ' after the call becomes the id used to save that section's components.
                cmd.Parameters.Add("@company_diagram_id", SqlDbType.Int).Direction = ParameterDirection.InputOutput
                cmd.Parameters.Add("@company_diagram_type_id", r("company_diagram_type_id"))
                cmd.Parameters.Add("@company_diagram_parent_id", r("company_diagram_parent_id"))
                cmd.Parameters.Add("@company_diagram_en_name", r("company_diagram_en_name"))
                cmd.Parameters.Add("@company_diagram_ar_name", r("company_diagram_ar_name"))
                cmd.Parameters.Add("@branch_master_id", branch_master_id)
                If r("status") = "new" Then
                    cmd.Parameters("@company_diagram_id").Value = 0
                Else
                    cmd.Parameters("@company_diagram_id").Value = r("company_diagram_id")
                End If
                cmd.ExecuteNonQuery()

                Dim new_company_diagram_id As Integer = cmd.Parameters("@company_diagram_id").Value

                ' The new id is written into the components, while the old in-memory id is used to
                ' find them in dst_data.
                update_sys_section_component_master(cmd, new_company_diagram_id, r("company_diagram_id"))
                update_sys_studio_schedule_master(cmd, new_company_diagram_id, r("company_diagram_id"))

            Next
            myTrans.Commit()
            Return True

        Catch ex As Exception
            Try
                myTrans.Dispose()
                MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.None)

            Catch exSq As Data.SqlClient.SqlException
                If Not myTrans.Connection Is Nothing Then
                    Console.WriteLine("An exception of type " + exSq.GetType().ToString() + " was encountered while attempting to roll back the transaction.")
                End If
            End Try

            Console.WriteLine("An exception of type " + ex.GetType().ToString() + "was encountered while inserting the data.")
            Console.WriteLine("Neither record was written to database.")

        Finally
            myTrans.Dispose()
        End Try
        Return False
    End Function

    ''' <summary>
    ''' For each component of the section, sends either a delete or an upsert on the shared command.
    ''' The upsert counts rows with the given id and inserts when there are none, otherwise updates.
    ''' "new" rows send id 0, so they are inserted and the database gives them their ids. On error
    ''' it rolls back and rethrows, so Save's catch runs.
    ''' </summary>
    Sub update_sys_section_component_master(cmd As SqlClient.SqlCommand, company_diagram_id As Integer, old_company_diagram_id As Integer)
        Dim cmd_txt As String

        Try
            For Each r As DataRow In dst_data.Tables("components").Select("company_diagram_id=" & old_company_diagram_id)
                If r("status") = "delete" Then
                    cmd_txt = "delete from sys_section_component_master" _
                                  & " where section_component_id=@section_component_id ;"
                Else
                    cmd_txt = "declare @check int ; " _
                               & "set @check = (select count(section_component_id) from sys_section_component_master where section_component_id=@section_component_id);"

                    cmd_txt &= "if @check = 0   begin   insert into sys_section_component_master " _
                                                  & "(img,transfere_access,company_diagram_id,section_component_type_id,section_component_en_caption" _
                                                  & ",section_component_ar_caption,loc_x,loc_y,size_width,size_height,photo_id) values "


                    cmd_txt &= "(@img, @transfere_access,@company_diagram_id,@section_component_type_id,@section_component_en_caption" _
                                 & ",@section_component_ar_caption,@loc_x,@loc_y,@size_width,@size_height,@photo_id);  end "

                    cmd_txt &= " if @check > 0   begin   update sys_section_component_master " _
                                        & "set img=@img,transfere_access=@transfere_access,company_diagram_id=@company_diagram_id,section_component_type_id=@section_component_type_id" _
                                        & ",section_component_en_caption=@section_component_en_caption,section_component_ar_caption=@section_component_ar_caption" _
                                        & ",loc_x=@loc_x,loc_y=@loc_y,size_width=@size_width,size_height=@size_height,photo_id=@photo_id  ,modifiy_date=(getdate())" _
                                        & " where section_component_id=@section_component_id ;  end "
                End If

                ' The command is shared with Save, so its parameters and type are reset for each
                ' row.
                cmd.Parameters.Clear()
                cmd.CommandType = CommandType.Text
                cmd.CommandText = cmd_txt

                ' Every row gets the id the section received from the database, so the rows of a
                ' newly saved section point at its stored id.
                cmd.Parameters.Add("@company_diagram_id", company_diagram_id)
                If r("status") = "new" Then
                    cmd.Parameters.Add("@section_component_id", 0)
                Else
                    cmd.Parameters.Add("@section_component_id", r("section_component_id"))
                End If

                cmd.Parameters.Add("@section_component_type_id", r("section_component_type_id"))
                cmd.Parameters.Add("@section_component_en_caption", r("section_component_en_caption"))
                cmd.Parameters.Add("@section_component_ar_caption", r("section_component_ar_caption"))
                cmd.Parameters.Add("@loc_x", r("loc_x"))
                cmd.Parameters.Add("@loc_y", r("loc_y"))
                cmd.Parameters.Add("@size_width", r("size_width"))
                cmd.Parameters.Add("@size_height", r("size_height"))
                cmd.Parameters.Add("@photo_id", r("photo_id"))
                cmd.Parameters.Add("@transfere_access", r("transfere_access"))
                cmd.Parameters.Add("@img", r("img"))
                cmd.ExecuteNonQuery()
            Next
        Catch ex As Exception
            ' Attempt to roll back the transaction.
            myTrans.Rollback()
            Throw

        End Try

    End Sub

    Sub update_sys_studio_schedule_master(cmd As SqlClient.SqlCommand, company_diagram_id As Integer, old_company_diagram_id As Integer)
    End Sub

    ''' <summary>
    ''' Adds a section after the dialog returns OK. It sends id 0 to the same upsert pattern, so the
    ''' count finds nothing and a row is inserted. The data is reloaded whether or not the dialog
    ''' was confirmed.
    ''' </summary>
    Private Sub Button2_Click_1(sender As System.Object, e As System.EventArgs) Handles btn_add_section.Click
        Dim f As New frm_select_company_diagram
        Dim cmd_txt As String
        f.Owner = Me
        f.Selected_Price_List = Default_price_list
        If f.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim cmd As New SqlClient.SqlCommand("", Connect)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.Clear()

            cmd_txt = "declare @check int ;set @check = (select count(company_diagram_id) from sys_company_diagram where company_diagram_id=@company_diagram_id); "

            cmd_txt &= "if @check = 0   begin   insert into sys_company_diagram  (company_diagram_type_id,company_diagram_parent_id,company_diagram_en_name,company_diagram_ar_name,branch_master_id,img,price_list_master_id,require_guest)  "
            cmd_txt &= "values ( @company_diagram_type_id,@company_diagram_parent_id,@company_diagram_en_name,@company_diagram_ar_name,@branch_master_id,@img,@price_list_master_id,@require_guest); "
            cmd_txt &= "set @company_diagram_id = (SELECT SCOPE_IDENTITY());  end  "

            cmd_txt &= "if @check > 0  begin  update sys_company_diagram set   price_list_master_id=@price_list_master_id,img=@img,company_diagram_type_id=@company_diagram_type_id,company_diagram_parent_id=@company_diagram_parent_id,company_diagram_en_name=@company_diagram_en_name,company_diagram_ar_name=@company_diagram_ar_name,branch_master_id=@branch_master_id  ,modifiy_date=(getdate()),require_guest=@require_guest  where company_diagram_id=@company_diagram_id; end  "
            cmd.CommandText = cmd_txt
            ' SCOPE_IDENTITY is written back into this InputOutput parameter when a row is
            ' inserted, but the value is not read here.
            cmd.Parameters.Add("@company_diagram_id", SqlDbType.Int).Direction = ParameterDirection.InputOutput
            cmd.Parameters("@company_diagram_id").Value = 0
            cmd.Parameters.Add("@company_diagram_type_id", 6)
            cmd.Parameters.Add("@company_diagram_parent_id", 21)
            cmd.Parameters.Add("@company_diagram_en_name", f.txt_en_name.Text)
            cmd.Parameters.Add("@company_diagram_ar_name", f.txt_ar_name.Text)
            cmd.Parameters.Add("@branch_master_id", branch_master_id)
            cmd.Parameters.Add("@price_list_master_id", f.cmb_price_list.SelectedValue)
            cmd.Parameters.Add("@require_guest", f.chk_guest.Checked)
            If Not IsNothing(f.pic_photo.Image) Then

                Dim ms As New MemoryStream

                ' The picture is stored in its own format, the form Load_Pic and
                ' Usr_functions1_Selected_Group read back.
                f.pic_photo.Image.Save(ms, f.pic_photo.Image.RawFormat)

                cmd.Parameters.Add("@img", ms.ToArray)

            Else
                ' A typed Image parameter is used so that a missing picture is sent as a binary
                ' NULL.
                cmd.Parameters.Add("@img", SqlDbType.Image).Value = DBNull.Value
            End If
            cmd.ExecuteNonQuery()
        End If
        load_sys_company_diagram(branch_master_id)
        load_sys_section_photo_master(1)
        Load_conponents(company_diagram_id())
    End Sub

    Private Sub Button4_Click_1(sender As System.Object, e As System.EventArgs) Handles btn_keyboard.Click
        Keyboard_Show()
    End Sub

    Private Sub Button2_Click_2(sender As System.Object, e As System.EventArgs) Handles btnclose.Click
        Me.Close()
    End Sub


    Private Sub MyCombobox1_SelectedValueChanged(sender As Object, e As EventArgs) Handles MyCombobox1.SelectedValueChanged
        If MyCombobox1.Focused Then
            UpdateSelected()
        End If
    End Sub

    ''' <summary>
    ''' When this form is activated, open forms that it owns, such as dialogs opened with Owner =
    ''' Me, are brought to the front.
    ''' </summary>
    Private Sub frm_section_components_Activated(sender As Object, e As EventArgs) Handles Me.Activated

        For Each f As Form In My.Application.OpenForms


            If f.Owner Is Me Then

                f.Focus()
                f.Activate()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Edits the picked section in a prefilled dialog. The existing id is passed, so the upsert
    ''' updates the row. The current design background is offered as the picture, so saving without
    ''' a new one stores that image again.
    ''' </summary>
    Private Sub btn_edit_section_Click(sender As Object, e As EventArgs) Handles btn_edit_section.Click
        If Not IsNothing(Usr_functions1.pos_function_button1.SelectedCell) Then
            Dim f As New frm_select_company_diagram
            Dim cmd_txt As String
            f.Owner = Me
            Dim r As DataRow
            r = Usr_functions1.pos_function_button1.SelectedCell.Item_Data
            If Not IsNothing(r) Then
                f.txt_en_name.Text = r("company_diagram_en_name")
                f.txt_ar_name.Text = r("company_diagram_ar_name")
                ' require_guest is read without IsNull. The load query's isnull(require_guest,0)
                ' ensures a value for rows that came from load_sys_company_diagram.
                f.chk_guest.Checked = r("require_guest")
                f.pic_photo.Image = UserControl11.BackgroundImage
                f.Selected_Price_List = IsNull(r("price_list_master_id"), Default_price_list)
                If f.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Dim cmd As New SqlClient.SqlCommand("", Connect)
                    cmd.CommandType = CommandType.Text
                    cmd.Parameters.Clear()

                    cmd_txt = "declare @check int ;set @check = (select count(company_diagram_id) from sys_company_diagram where company_diagram_id=@company_diagram_id); "

                    cmd_txt &= "if @check = 0   begin   insert into sys_company_diagram  (company_diagram_type_id,company_diagram_parent_id,company_diagram_en_name,company_diagram_ar_name,branch_master_id,img,price_list_master_id,require_guest)  "
                    cmd_txt &= "values ( @company_diagram_type_id,@company_diagram_parent_id,@company_diagram_en_name,@company_diagram_ar_name,@branch_master_id,@img,@price_list_master_id,@require_guest); "
                    cmd_txt &= "set @company_diagram_id = (SELECT SCOPE_IDENTITY());  end  "

                    cmd_txt &= "if @check > 0  begin  update sys_company_diagram set  price_list_master_id=@price_list_master_id,img=@img,company_diagram_type_id=@company_diagram_type_id,company_diagram_parent_id=@company_diagram_parent_id,company_diagram_en_name=@company_diagram_en_name,company_diagram_ar_name=@company_diagram_ar_name,branch_master_id=@branch_master_id  ,modifiy_date=(getdate()),require_guest=@require_guest  where company_diagram_id=@company_diagram_id; end  "
                    cmd.CommandText = cmd_txt
                    cmd.Parameters.Add("@company_diagram_id", SqlDbType.Int).Direction = ParameterDirection.InputOutput
                    cmd.Parameters("@company_diagram_id").Value = r("company_diagram_id")
                    cmd.Parameters.Add("@company_diagram_type_id", 6)
                    cmd.Parameters.Add("@company_diagram_parent_id", 21)
                    cmd.Parameters.Add("@company_diagram_en_name", f.txt_en_name.Text)
                    cmd.Parameters.Add("@company_diagram_ar_name", f.txt_ar_name.Text)
                    cmd.Parameters.Add("@branch_master_id", branch_master_id)
                    cmd.Parameters.Add("@price_list_master_id", f.cmb_price_list.SelectedValue)
                    cmd.Parameters.Add("@require_guest", f.chk_guest.Checked)

                    If Not IsNothing(f.pic_photo.Image) Then

                        Dim ms As New MemoryStream

                        f.pic_photo.Image.Save(ms, f.pic_photo.Image.RawFormat)

                        cmd.Parameters.Add("@img", ms.ToArray)

                    Else
                        cmd.Parameters.Add("@img", SqlDbType.Image).Value = DBNull.Value
                    End If
                    cmd.ExecuteNonQuery()
                End If
                load_sys_company_diagram(branch_master_id)
                load_sys_section_photo_master(1)
                Load_conponents(company_diagram_id())
            End If
        End If
    End Sub


    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged

    End Sub

    ''' <summary>
    ''' Deletes the section in the database at once, outside any transaction, after the user
    ''' confirms. The shown SQL does not touch its components. The reload then drops any unsaved
    ''' in-memory edits.
    ''' </summary>
    Private Sub btn_delete_section_Click(sender As Object, e As EventArgs) Handles btn_delete_section.Click
        If Not IsNothing(Usr_functions1.pos_function_button1.SelectedCell) Then
            Dim r As DataRow
            r = Usr_functions1.pos_function_button1.SelectedCell.Item_Data
            If Not IsNothing(r) Then
                If MsgBox("Are you sure want to delete selected section?", MsgBoxStyle.YesNo, MessageBoxIcon.None) = Windows.Forms.DialogResult.Yes Then
                    Dim cmd As New SqlClient.SqlCommand("delete from sys_company_diagram where company_diagram_id=@company_diagram_id", Connect)
                    cmd.CommandType = CommandType.Text
                    cmd.Parameters.AddWithValue("@company_diagram_id", r("company_diagram_id"))
                    cmd.ExecuteNonQuery()
                    load_sys_company_diagram(branch_master_id)
                    load_sys_section_photo_master(1)
                    Load_conponents(company_diagram_id())
                End If
            End If

        End If

    End Sub

    Private Sub Button2_Click_3(sender As Object, e As EventArgs) Handles btn_multi_tables.Click
        Dim f As New frm_add_multi_tables
        f.txt_section_id.Text = company_diagram_id()
        f.txt_section_name.Text = company_diagram_name()
        Dim cmd_txt As String
        If f.ShowDialog = Windows.Forms.DialogResult.OK Then
            Try
                If f.num_of_tables.Value > 0 Then
                    For x As Integer = 1 To f.num_of_tables.Value
                        ' cmd_txt starts as Nothing, which &= treats as an empty string, so the
                        ' first insert starts the batch.
                        cmd_txt &= " insert into sys_section_component_master (transfere_access,company_diagram_id,section_component_type_id) values "
                        cmd_txt &= "( 1,@company_diagram_id,1); "
                    Next
                    Dim cmd As New SqlClient.SqlCommand(cmd_txt, Connect)
                    cmd.CommandType = CommandType.Text
                    cmd.Parameters.AddWithValue("@company_diagram_id", company_diagram_id())
                    cmd.ExecuteNonQuery()
                End If
                Dim cmd2 As New SqlClient.SqlCommand("arrange_table_design", Connect)
                cmd2.CommandType = CommandType.StoredProcedure
                cmd2.Parameters.Add("@line", f.num_per_line.Value)
                cmd2.Parameters.Add("@size_width", f.num_width.Value)
                cmd2.Parameters.Add("@size_height", f.num_height.Value)
                cmd2.Parameters.Add("@TableHead", f.txt_prefix.Text)
                cmd2.Parameters.Add("@icon_name", f.MyCombobox1.SelectedItem)
                cmd2.Parameters.Add("@company_diagram_id", company_diagram_id())
                cmd2.ExecuteNonQuery()
                load_sys_company_diagram(branch_master_id)
                Load_conponents(company_diagram_id())
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            End Try
        End If

    End Sub

End Class
