''' <summary>
''' Lets the user pick a price list from a combo box and optionally load a photo into pic_photo,
''' then close the dialog with OK or Cancel. The caller sets Selected_Price_List before showing the
''' form, because Load binds the combo to the first table of dst_price_list and preselects the row
''' whose price_list_master_id equals that value. The OK button and Enter set OK; the cancel and
''' close buttons and Escape set Cancel. picked_image tracks only photos opened here, so clearing or
''' replacing them never disposes an image the caller supplied.
''' </summary>
Public Class frm_select_company_diagram

    Private Sub btn_ok_Click(sender As System.Object, e As System.EventArgs) Handles btn_ok.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub btn_cancel_Click(sender As System.Object, e As System.EventArgs) Handles btn_cancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub frm_select_company_diagram_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown

    End Sub

    Private Sub frm_select_company_diagram_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                Me.DialogResult = Windows.Forms.DialogResult.OK

            Case Keys.Escape
                Me.DialogResult = Windows.Forms.DialogResult.Cancel

        End Select
    End Sub

    Private Sub btn_open_foto_Click(sender As Object, e As EventArgs) Handles btn_open_foto.Click
        Try
            OpenFileDialog3.FilterIndex = 0
            If OpenFileDialog3.ShowDialog() = Windows.Forms.DialogResult.OK Then
                If OpenFileDialog3.FileName <> "" Then
                    ' The new image is loaded and shown before the old one is disposed, so if
                    ' FromFile throws, the current photo stays and the message box reports the
                    ' error.
                    pic_photo.Image = Image.FromFile(OpenFileDialog3.FileName)
                    ' Only a photo opened by this dialog is disposed; a caller's image is simply
                    ' replaced in pic_photo.
                    If picked_image IsNot Nothing Then picked_image.Dispose()
                    picked_image = pic_photo.Image
                End If

            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, MessageBoxIcon.None)
        End Try
    End Sub

    ' The photo this dialog opened from a file. A photo the caller put in pic_photo (the section's
    ' shown background) stays the caller's and is not disposed here.
    Dim picked_image As Image

    Private Sub btn_clear_Click(sender As Object, e As EventArgs) Handles btn_clear.Click
        ' The box is emptied before disposal so it never holds a disposed image.
        pic_photo.Image = Nothing
        If picked_image IsNot Nothing Then picked_image.Dispose()
        picked_image = Nothing
    End Sub


    Private _Selected_Price_List As Integer
    Public Property Selected_Price_List() As Integer
        Get
            Return _Selected_Price_List
        End Get
        Set(ByVal value As Integer)
            _Selected_Price_List = value
        End Set
    End Property
    Private Sub frm_select_company_diagram_Load(sender As Object, e As EventArgs) Handles Me.Load
        Call Set_OpenDialogFilter(Me.OpenFileDialog3)
        cmb_price_list.DataSource = dst_price_list.Tables(0)
        cmb_price_list.DisplayMember = "price_list_master_en_name"
        cmb_price_list.ValueMember = "price_list_master_id"
        ' The combo is bound at this point, so the preselection needs the property set beforehand.
        cmb_price_list.SelectedValue = Selected_Price_List
    End Sub

    Private Sub btnclose_Click(sender As Object, e As EventArgs) Handles btnclose.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btn_keyboard_Click(sender As Object, e As EventArgs) Handles btn_keyboard.Click
        Keyboard_Show()
    End Sub

    Private Sub btn_desktop_Click(sender As Object, e As EventArgs) Handles btn_desktop.Click
        Display_Desktop()
    End Sub
End Class
