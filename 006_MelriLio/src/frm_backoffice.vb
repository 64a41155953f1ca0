''' <summary>
''' Builds a two-level navigation menu from the page rows in dst_pages. On load, each top-level row
''' becomes a flat button whose Tag holds a PageInfo copy of the row, and clicking a button lists
''' that page's children in ListView1 through Load_Page. Clicking a list item either opens the form
''' named by its Form_Name, created by reflection from the entry assembly and shown modally, or, if
''' it has no form and a positive counter, descends one more level by calling Load_Page again.
''' Captions use ar_name when Selected_Language is Arabic, falling back to name when ar_name is
''' null.
''' </summary>
Public Class frm_backoffice
    ''' <summary>
    ''' A copy of one page row, carried in a control's Tag so click handlers can act without
    ''' querying the table again; Parent_Count comes from the counter column.
    ''' </summary>
    Public Structure PageInfo
        Public ID As String
        Public Name As String
        Public Form_Name As String
        Public Icon As Image
        Public Parent_ID As String
        Public Parent_Count As Integer
    End Structure
    Private Sub frm_backoffice_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call load_page_icons(ImageList1)
        Call load_page_icons(ImageList2)
        ' Rows with parent_page_id 1 are the top-level pages, so they become the menu buttons.
        Dim R() As DataRow = dst_pages.Tables(0).Select("parent_page_id=1")
        FlowLayoutPanel1.Controls.Clear()

        For Each RW As DataRow In R
            Dim btn As New Button

            With btn
                .FlatStyle = FlatStyle.Flat
                .BackColor = Color.Transparent
                .ForeColor = Label1.ForeColor
                .FlatAppearance.MouseOverBackColor = Color.Transparent
                .Image = ImageList1.Images.Item(IsNull(RW("icon_name"), ""))
                .Text = RW("name")
                If Selected_Language.ToLower = "arabic" Then
                    .Text = IsNull(RW("ar_name"), RW("name"))
                Else
                    .Text = RW("name")
                End If

                ' A fixed 130x70 size with the image at top centre and the text at bottom centre
                ' stacks the icon above its caption.
                .Size = New Size(130, 70)
                .ImageAlign = ContentAlignment.TopCenter
                .TextAlign = ContentAlignment.BottomCenter

                Dim PI As PageInfo
                With PI
                    .Parent_Count = RW("counter")
                    .Form_Name = RW("form_name")
                    .ID = RW("page_id")
                    .Name = RW("name")
                    If Selected_Language.ToLower = "arabic" Then
                        .Name = IsNull(RW("ar_name"), RW("name"))
                    Else
                        .Name = RW("name")
                    End If
                    .Icon = ImageList1.Images.Item(IsNull(RW("icon_name"), ""))
                    .Parent_ID = RW("parent_page_id")
                End With

                .Tag = PI
                ' Buttons made at run time need AddHandler, because the Handles clause on
                ' btn_main_Click only covers the btn_main field.
                AddHandler btn.Click, AddressOf btn_main_Click
            End With

            FlowLayoutPanel1.Controls.Add(btn)
        Next
    End Sub

    Private WithEvents btn_main As Button
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
    Sub Load_Page(pageid As String)
        ListView1.Items.Clear()
        ' The id is quoted inside the filter text, so page id 5 gives the filter
        ' parent_page_id='5'.
        Dim R() As DataRow = dst_pages.Tables(0).Select("parent_page_id='" & pageid & "'")
        ImageList1.ImageSize = New Size(48, 48)
        ListView1.Groups.Clear()
        For Each RW As DataRow In R
            Dim LI As New ListViewItem(New ListViewGroup(IsNull(RW("parent_page_id"), "")))
            Dim PI As PageInfo
            With PI

                .Form_Name = RW("form_name")
                .ID = RW("page_id")

                If Selected_Language.ToLower = "arabic" Then
                    .Name = IsNull(RW("ar_name"), RW("name"))
                Else
                    .Name = RW("name")
                End If
                .Icon = ImageList1.Images.Item(IsNull(RW("icon_name"), ""))
                .Parent_ID = RW("parent_page_id")
                .Parent_Count = RW("counter")
            End With
            With LI
                If Selected_Language.ToLower = "arabic" Then
                    .Text = IsNull(RW("ar_name"), RW("name"))
                Else
                    .Text = RW("name")
                End If
                .Tag = PI

                ' The item's image is found by the icon_name key, or by an empty key when
                ' icon_name is null.
                .ImageKey = IsNull(RW("icon_name"), "")

            End With
            ListView1.Items.Add(LI)
        Next
    End Sub
    Private Sub btn_main_Click(sender As Object, e As EventArgs) Handles btn_main.Click
        ' Late-bound access that reads the PageInfo.ID stored in the clicked button's Tag.
        Call Load_Page(sender.tag.id)
    End Sub

    Private Sub ListView1_Click(sender As Object, e As EventArgs) Handles ListView1.Click
        If ListView1.SelectedItems.Count > 0 Then
            With ListView1.SelectedItems(0)
                Try
                    Dim PI As PageInfo = .Tag

                    ' Items without an ID do nothing.
                    If IsNothing(PI.ID) Then Exit Sub
                    If IsNothing(PI) = False Then
                        If IsNull(PI.Form_Name, "") <> "" Then

                            Dim F As New Form
                            Dim formfile As String
                            ' The type name is the entry assembly name, a dot, then Form_Name; for
                            ' example, an assembly named App and frm_items give App.frm_items. If
                            ' no such type exists, CreateInstance returns Nothing and the
                            ' ShowDialog call throws, which the Catch below reports.
                            formfile = System.Reflection.Assembly.GetEntryAssembly().GetName().Name & "." & PI.Form_Name


                            Dim newform As Form = System.Reflection.Assembly.GetEntryAssembly.CreateInstance(formfile)

                            ' ShowDialog blocks until the form closes, and a modal form is not
                            ' disposed on close, so Dispose releases it here.
                            newform.ShowDialog()
                            newform.Dispose()
                        Else
                            ' A page with no form drills down only when its counter is positive;
                            ' otherwise the click is ignored.
                            If PI.Parent_Count > 0 Then
                                Call Load_Page(PI.ID)
                                Exit Sub
                            Else
                                Exit Sub
                            End If
                        End If
                    End If
                Catch ex As Exception
                    ' Any failure while creating or showing the form is shown in a message box
                    ' instead of ending the click handler.
                    MsgBox(ex)
                End Try
            End With
        End If
    End Sub

    Private Sub ListView1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListView1.SelectedIndexChanged

    End Sub

    Private Sub btn_keyboard_Click(sender As Object, e As EventArgs) Handles btn_keyboard.Click
        Keyboard_Show()
    End Sub
End Class
