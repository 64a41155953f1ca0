''' <summary>
''' Numeric keypad of the quantity, car-number and stock-count dialogs. Its keys type into the
''' text box of the parent form that last had the focus (the first text box until one has);
''' OK and Close raise OkButton / CloseButton with the parent form.
''' </summary>
Public Class MyKeys
    Public Event OkButton(ByVal frm As Form)
    Public Event CloseButton(ByVal frm As Form)

    ''' <summary>
    ''' Text box that the digit, point and clear keys write into. It stays Nothing until the keypad
    ''' sits on a form that has a TextBox, and until then key_Click and btn_clear_Click do nothing.
    ''' </summary>
    Private target As TextBox

    Public Sub New()
        InitializeComponent()
        ' The digit and point buttons share key_Click, which inserts the clicked button's own
        ' Text, so each button's caption is the character that gets typed.
        For Each b As Button In New Button() {btn_0, btn_1, btn_2, btn_3, btn_4, btn_5, btn_6, btn_7, btn_8, btn_9, btn_point}
            AddHandler b.Click, AddressOf key_Click
        Next
    End Sub

    Public Property show_clear_button As Boolean
        Get
            Return btn_clear.Visible
        End Get
        Set(ByVal value As Boolean)
            btn_clear.Visible = value
        End Set
    End Property
    Public Property show_close_button As Boolean
        Get
            Return btn_close.Visible
        End Get
        Set(ByVal value As Boolean)
            btn_close.Visible = value
        End Set
    End Property
    Public Property show_ok_button As Boolean
        Get
            Return btn_ok.Visible
        End Get
        Set(ByVal value As Boolean)
            btn_ok.Visible = value
        End Set
    End Property
    Public Property show_point_button As Boolean
        Get
            Return btn_point.Visible
        End Get
        Set(ByVal value As Boolean)
            btn_point.Visible = value
        End Set
    End Property

    ''' <summary>
    ''' Runs once the keypad is placed on a form. It walks every control at any depth, makes the
    ''' first TextBox in that order the target, and hooks each TextBox's GotFocus so that the last
    ''' box focused becomes the target.
    ''' </summary>
    Private Sub MyKeys_ParentChanged(sender As Object, e As EventArgs) Handles Me.ParentChanged
        Dim frm As Form = Me.FindForm()
        If IsNothing(frm) Then Exit Sub
        For Each c As Control In All_Controls(frm)
            If TypeOf c Is TextBox Then
                If IsNothing(target) Then target = c
                AddHandler c.GotFocus, Sub(s, a) target = CType(s, TextBox)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Collects controls depth-first, each parent before its children. For example, a panel holding
    ''' box1 and box2 gives panel, box1, box2.
    ''' </summary>
    Private Function All_Controls(ByVal parent As Control) As List(Of Control)
        Dim l As New List(Of Control)
        For Each c As Control In parent.Controls
            l.Add(c)
            l.AddRange(All_Controls(c))
        Next
        Return l
    End Function

    Private Sub key_Click(sender As Object, e As EventArgs)
        If IsNothing(target) Then Exit Sub
        Dim k As String = CType(sender, Button).Text
        ' Allows only one decimal point: with "12.5" a further "." is ignored, while "12" becomes
        ' "12.".
        If k = "." AndAlso target.Text.Contains(".") Then Exit Sub
        ' A selection is replaced by the key. Otherwise the key is appended and the caret is moved
        ' to the end, so typing always continues after the last character.
        If target.SelectionLength > 0 Then
            target.SelectedText = k
        Else
            target.Text &= k
            target.SelectionStart = target.Text.Length
        End If
    End Sub

    Private Sub btn_clear_Click(sender As Object, e As EventArgs) Handles btn_clear.Click
        If Not IsNothing(target) Then target.Text = ""
    End Sub

    Private Sub btn_ok_Click(sender As Object, e As EventArgs) Handles btn_ok.Click
        ' Both events pass the form found through FindForm, which is Nothing when the keypad is
        ' not on a form.
        RaiseEvent OkButton(Me.FindForm())
    End Sub

    Private Sub btn_close_Click(sender As Object, e As EventArgs) Handles btn_close.Click
        RaiseEvent CloseButton(Me.FindForm())
    End Sub
End Class
