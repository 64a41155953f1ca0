' Shows the items of a chosen POS modifier and reports the one the user picks. Picking a group in
' usr_groups loads that modifier's detail rows from SQL Server into a DataSet and binds them to
' the usr_items button grid. Picking a button there, or clicking btn, raises Select_Modifier with
' the chosen row. Button12 only hides the control.
Imports System.Data.SqlClient
Public Class usr_selected_item_modifier
    Private WithEvents btn As Button
    Private dst_modifires_details As DataSet

    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click
        Me.Visible = False
    End Sub

    Public Event Select_Modifier(dr As DataRow)

    ''' <summary>
    ''' Builds one row per detail line of the modifier. Inner joins drop lines whose item is absent
    ''' from inv_item_master, while the left join keeps lines without a unit and leaves their unit
    ''' names null. A null unit_master_id becomes 1 and a null cost becomes 0.
    ''' </summary>
    Public Sub load_pos_modifier_details(pos_modifier_id As Integer)
        Try
            Dim SQLcon As SqlConnection = [conn].Get_Connection
            dst_modifires_details = New DataSet
            Dim strsql As String = "SELECT    pos_modifier_details.barcode_master_id, pos_modifier_details.item_master_id, pos_modifier_details.pos_modifier_item_id," & _
              " pos_modifier_header.pos_modifier_id, pos_modifier_header.pos_modifier_alt_name, inv_item_master.item_master_en_name, pos_modifier_details.qty," & _
              " isnull(pos_modifier_details.unit_master_id,1) as unit_master_id, pos_modifier_details.factor, pos_modifier_details.min_qty, " & _
              " pos_modifier_details.max_qty, pos_modifier_details.price AS unit_price, ISNULL(inv_item_master.cost, 0) AS cost, " & _
              "  inv_item_master.item_master_ar_name," & _
              "                        inv_unit_master.unit_master_en_name, inv_unit_master.unit_master_ar_name,pos_modifier_details.caption_name " & _
                                " FROM         pos_modifier_header INNER JOIN " & _
                                "  pos_modifier_details ON pos_modifier_header.pos_modifier_id = pos_modifier_details.pos_modifier_id INNER JOIN" & _
                                "                       inv_item_master ON pos_modifier_details.item_master_id = inv_item_master.item_master_id LEFT OUTER JOIN" & _
                                "                       inv_unit_master ON pos_modifier_details.unit_master_id = inv_unit_master.unit_master_id " & _
                                "WHERE     (pos_modifier_header.pos_modifier_id = @pos_modifier_id)  "


            Dim SQLcommand As New SqlClient.SqlCommand(strsql, SQLcon)
            SQLcommand.CommandType = CommandType.Text
            SQLcommand.Parameters.Add("@pos_modifier_id", SqlDbType.Int).Value = pos_modifier_id

            Dim SQLadapter As New SqlClient.SqlDataAdapter(SQLcommand)

            ' Fill opens a closed connection for the query and restores its prior state, so the
            ' explicit close below handles a connection that was already open.
            SQLadapter.Fill(dst_modifires_details, "load_pos_modifier_details")

            If Not IsNothing(SQLcon) Then

                SQLcon.Close()
                ' ClearAllPools empties every SqlClient pool in the process, not just this one, so
                ' later connections start new physical sessions.
                Data.SqlClient.SqlConnection.ClearAllPools()
                SQLcon.Dispose()

            End If
            SQLcommand.Dispose()
            SQLadapter.Dispose()

            ' The grid is reset to 6 columns by 7 rows on page 0, so each newly loaded modifier
            ' starts on its first page, captioned from caption_name.
            usr_items.pos_function_button1.Column_Count = 6
            usr_items.pos_function_button1.Row_Count = 7
            usr_items.btnnext.Visible = False
            usr_items.btnnext2.Visible = True
            usr_items.pos_function_button1.Page_No = 0
            If default_language_master_id = language_master.Arabic Then
                usr_items.pos_function_button1.Set_DataSource(Me.dst_modifires_details, "caption_name", Color.White, pos_function_button.Browsmode.Modifiers)
            Else
                'arabic
                usr_items.pos_function_button1.Set_DataSource(Me.dst_modifires_details, "caption_name", Color.White, pos_function_button.Browsmode.Modifiers)

            End If
        Catch ex As Exception
            MsgBox(ex)
        End Try
    End Sub

    Private Sub btn_Click(sender As Object, e As EventArgs) Handles btn.Click
        Me.Focus()
        ' sender.tag is passed late-bound, so it must hold a DataRow or the conversion fails at
        ' run time.
        RaiseEvent Select_Modifier(sender.tag)
    End Sub

    Private Sub Usr_functions1_Selected_Item(e As pos_function_button.Item) Handles usr_items.Selected_Group
        Try

            ' Buttons carrying no data row are ignored and raise no event.
            If IsNothing(e.Item_Data) Then Exit Sub
            Me.Focus()
            RaiseEvent Select_Modifier(e.Item_Data)
            Me.Focus()
        Catch ex As Exception
            MsgBox(ex)
        End Try
    End Sub

    Private Sub Usr_functions2_Selected_Group(e As pos_function_button.Item) Handles usr_groups.Selected_Group
        Try

            If IsNothing(e.Item_Data) Then Exit Sub
            Me.Focus()
            ' The group row's pos_modifier_id drives the reload of the item grid with that
            ' modifier's details.
            Me.load_pos_modifier_details(e.Item_Data!pos_modifier_id)
            Me.Focus()
        Catch ex As Exception
            MsgBox(ex)
        End Try
    End Sub
End Class
