' Extends TextBox into a field that can act as a number box: in Numbers mode the overridden Text
' property turns an empty box into 0, validation resets non-numeric input, and focusing a box
' holding "0" selects it so typing replaces it. Separately, TextChanged strips every minus sign
' when Allow_Minus_Value is False.
Imports System.ComponentModel

Public Class STextBox
    Inherits TextBox

    'i Just create a custom TextBox with some features i want
    Public Enum TextMode As Integer
        Numbers = 0
        Text
    End Enum
    ' for Changing The Textbox Value`s Type 

    Private _Mode As TextMode = TextMode.Text
    ''' <summary>
    ''' Read only by the TextChanged handler; the default True leaves minus signs untouched.
    ''' </summary>
    Private allowminus As Boolean = True
    Public Property Value()
        Get
            ' Untyped, so reads and writes go through the overridden Text property and its
            ' empty-to-0 rule.
            Return Text
        End Get
        Set(v)
            Text = v
        End Set
    End Property
    <DefaultValue(TextMode.Text)>
    Public Property Mode As TextMode
        Set(v As TextMode)
            _Mode = v
        End Set
        Get
            Return _Mode
        End Get
    End Property
    <DefaultValue(True), Description("This mean ,value can be by minus value or no")>
    Public Property Allow_Minus_Value As Boolean
        Get
            Return allowminus
        End Get
        Set(v As Boolean)
            allowminus = v
        End Set
    End Property


    Private Sub STextBox_GotFocus(sender As Object, e As EventArgs) Handles Me.GotFocus
        If Text = "0" Then
            SelectionStart = 0
            SelectAll()
        End If
    End Sub
    Private Sub STextBox_TextChanged(sender As Object, e As EventArgs) Handles Me.TextChanged
        If Allow_Minus_Value = False Then
            If Text.Contains("-") Then
                ' Assigning Text raises TextChanged again; that second pass finds no minus sign,
                ' so it stops there.
                Text = Text.Replace("-", "")
            End If
        End If
    End Sub
    Overrides Property Text As String
        'Earch Way to get / set value in textbox 
        Get
            If Mode = TextMode.Numbers Then
                If MyBase.Text = "" Then
                    ' Comes back as the string "0", so callers never read an empty number.
                    Return 0
                Else
                    Return MyBase.Text
                End If
            Else
                Return MyBase.Text
            End If
        End Get
        Set(Text As String)
            If Mode = TextMode.Numbers Then
                If Text = "" Then
                    MyBase.Text = 0
                Else
                    MyBase.Text = Text
                End If
            Else
                On Error Resume Next
                MyBase.Text = Text


            End If
        End Set
    End Property


    Private Sub STextBox_Validating(sender As Object, e As CancelEventArgs) Handles Me.Validating
        If Mode = TextMode.Numbers AndAlso Not IsNumeric(Text) Then
            ' Both branches end as "0", because in Numbers mode the setter stores "" as 0.
            If Focused Then Text = "" Else Text = 0
        End If
    End Sub

End Class
