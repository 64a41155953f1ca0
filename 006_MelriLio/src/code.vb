''' <summary>
''' POS state set at login (frmsplash.Login) and the small helpers the screens call: the on-screen
''' keyboard, the cash drawer, the image-file filter.
''' </summary>
Module code
    ''' <summary>Receipt paper and margins, from the POS parameter "printer_settings".</summary>
    Public Receipt_Settings As cls_receipt_settings
    ''' <summary>Tax groups with their taxes and percentages (frmsplash.load_Vat_Group_Details).</summary>
    Public Vat_Group_Details As DataTable
    ''' <summary>The POS's default price list (POS parameter "default_price_list").</summary>
    Public Default_price_list As Integer
    ''' <summary>The POS's store for stock moves (POS parameter "inventory_master_id").</summary>
    Public Default_Inventory_master_id As Integer

    Private keyboard_form As Form

    ''' <summary>
    ''' Shows the on-screen keyboard (MYKEYBOARD) for the active form: its keys type into the text
    ''' box of that form that last had the focus.
    ''' </summary>
    Public Sub Keyboard_Show()
        Try
            Dim owner As Form = Form.ActiveForm
            If IsNothing(owner) OrElse owner Is keyboard_form Then Exit Sub
            If Not IsNothing(keyboard_form) AndAlso Not keyboard_form.IsDisposed Then keyboard_form.Close()
            Dim kb As New MYKEYBOARD
            kb.Load_Form(owner)
            keyboard_form = New Form With {
                .Text = kb.Text,
                .FormBorderStyle = FormBorderStyle.FixedToolWindow,
                .ShowInTaskbar = False,
                .TopMost = True,
                .StartPosition = FormStartPosition.Manual,
                .ClientSize = kb.Size
            }
            kb.Dock = DockStyle.Fill
            keyboard_form.Controls.Add(kb)
            Dim area As Rectangle = Screen.FromControl(owner).WorkingArea
            keyboard_form.Location = New Point(area.Left + (area.Width - keyboard_form.Width) \ 2, area.Bottom - keyboard_form.Height)
            keyboard_form.Show(owner)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>Kicks the cash drawer (through mymodule.OpenDrawer).</summary>
    Public Sub Open_drawer()
        OpenDrawer()
    End Sub

    ''' <summary>Lets an open-file dialog show image files.</summary>
    Public Sub Set_OpenDialogFilter(ByVal dlg As OpenFileDialog)
        dlg.Filter = "Image Files|*.jpg;*.jpeg;*.png;*.bmp;*.gif|All Files|*.*"
        dlg.FilterIndex = 1
    End Sub
End Module

''' <summary>Language of an employee (default_language_master_id): 1 Arabic, 2 English.</summary>
Public Enum language_master
    Arabic = 1
    English = 2
End Enum

''' <summary>Kind of a modifier line of an order: added with the item, or left out of it (a note).</summary>
Public Enum ModifierType
    [With] = 1
    Without = 2
End Enum
