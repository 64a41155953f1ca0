''' <summary>
''' An on-screen keyboard form that types into whichever text box on a parent form last had focus.
''' Load_Form wires GotFocus on each TextBox it finds through Frmtxt, so txthnd tracks the target's
''' handle. Each character button's Click ends in write, which refocuses that handle and sends the
''' button's caption as keystrokes. Special keys are excluded by name and have their own Click
''' handlers. ChangeCaps relabels the character buttons, so the case that gets typed follows the
''' captions.
''' </summary>
Public Class MYKEYBOARD
    ''' <summary>
    ''' Starts at Upper (0, the enum default), so the first ChangeCaps call lowercases captions and
    ''' the second uppercases them.
    ''' </summary>
    Dim MyCaps As cas
    Public Enum cas
        Upper = 0
        Lower = 1
    End Enum

    Public Sub ChangeCaps()
        Dim c As Control
        For Each c In Me.Panel1.Controls
            If TypeOf c Is Button Then
                ' This name list is repeated in write and newpanel1_ControlAdded, and all three
                ' must agree so special keys keep their captions and are never typed as text.
                If Not (c.Name = "btnc" Or c.Name = "btnb" Or c.Name = "btncaps" Or c.Name = "btns" Or c.Name = "Button27" Or c.Name = "Button42" Or c.Name = "Button46" Or c.Name = "Button47") Then
                    Select Case MyCaps
                        Case cas.Upper
                            c.Text = StrConv(c.Text, VbStrConv.Lowercase)
                        Case cas.Lower
                            c.Text = StrConv(c.Text, VbStrConv.Uppercase)
                        Case Else
                            c.Text = StrConv(c.Text, VbStrConv.Lowercase)
                    End Select
                End If
            End If
        Next c
        ' The state flips only after relabeling, so Upper means the captions were just made
        ' lowercase.
        If MyCaps = cas.Lower Then
            MyCaps = cas.Upper
        Else
            MyCaps = cas.Lower
        End If
    End Sub
    Dim Frmtxt As ControlsCollection
    Public Sub Load_Form(ByVal Prnt As Form)
        Frmtxt = New ControlsCollection(Prnt)
        For Each Ctrl As Control In Frmtxt.Controls
            If TypeOf Ctrl Is TextBox Then
                ' Until a text box gains focus, the target is the last TextBox found by this loop.
                txthnd = Ctrl.Handle
                AddHandler Ctrl.GotFocus, AddressOf txt_GotFocus
            End If
        Next
        Me.Text = Prnt.Text
    End Sub
    Private WithEvents MyParentForm As Form
    Dim txthnd As Integer
    Friend WithEvents txt As New TextBox

    Public Sub write(ByVal value, ByVal e)
        On Error Resume Next
        ' The button arrives as e, and special keys leave here without sending anything, matching
        ' the filter used when Click handlers are attached.
        If e.Name = "btnc" Or e.Name = "btnb" Or e.Name = "btncaps" Or e.Name = "btns" Or e.Name = "Button27" Or e.Name = "Button42" Or e.Name = "Button46" Or e.Name = "Button47" Then Exit Sub
        Control.FromHandle(txthnd).Focus()
        ' SendKeys treats characters such as + ^ % and braces as codes, which is why Button26
        ' sends "{+}" rather than the raw caption.
        My.Computer.Keyboard.SendKeys(value)
    End Sub

    Private Sub txt_GotFocus(sender As Object, e As EventArgs) Handles txt.GotFocus
        On Error Resume Next
        txthnd = CType(sender, Control).Handle
    End Sub
    Private WithEvents b As Button
    Private Sub newpanel1_ControlAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles Panel1.ControlAdded

        ' Each control added to Panel1 gets these mouse handlers, but only Buttons whose names are
        ' outside the special list also get b_Click.
        AddHandler e.Control.MouseDown, AddressOf Button3_MouseDown
        AddHandler e.Control.MouseUp, AddressOf Button3_MouseUp
        Select Case e.Control.GetType.Name
            Case "Button"
                If Not (e.Control.Name = "btnc" Or e.Control.Name = "btnb" Or e.Control.Name = "btncaps" Or e.Control.Name = "btns" Or e.Control.Name = "Button27" Or e.Control.Name = "Button42" Or e.Control.Name = "Button46" Or e.Control.Name = "Button47") Then AddHandler e.Control.Click, AddressOf b_Click
        End Select

    End Sub
    Private Sub btncaps_Click(sender As Object, e As EventArgs) Handles btncaps.Click
        ChangeCaps()
    End Sub
    Private Sub btns_Click(sender As Object, e As EventArgs) Handles btns.Click
        On Error Resume Next
        Control.FromHandle(txthnd).Focus()
        SendKeys.Send(" ")
    End Sub
    Private Sub btnb_Click(sender As Object, e As EventArgs) Handles btnb.Click
        On Error Resume Next
        Control.FromHandle(txthnd).Focus()
        SendKeys.Send("{BACKSPACE}")
    End Sub
    Private Sub Button26_Click(sender As Object, e As EventArgs) Handles Button26.Click
        On Error Resume Next
        Control.FromHandle(txthnd).Focus()
        SendKeys.Send("{+}")
    End Sub
    Private Sub Button42_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button42.Click
        ' The text is cleared directly through the control, so focus is not moved first.
        Control.FromHandle(txthnd).Text = ""
    End Sub
    Private Sub btnc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnc.Click
        On Error Resume Next
        Control.FromHandle(txthnd).Focus()
        SendKeys.Send("{Enter}")
    End Sub
    Private Sub Button46_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button46.Click
        On Error Resume Next
        Control.FromHandle(txthnd).Focus()
        SendKeys.Send("{Right}")
    End Sub
    Private Sub Button47_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button47.Click
        On Error Resume Next
        Control.FromHandle(txthnd).Focus()
        SendKeys.Send("{Left}")
    End Sub
    Private Sub Button3_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button3.MouseDown
    End Sub
    Private Sub Button3_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button3.MouseUp

    End Sub
    Private Sub b_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles b.Click
        ' The sender's current caption is what is typed, so its case comes from the last
        ' ChangeCaps call.
        write(sender.Text, sender)
    End Sub

End Class
