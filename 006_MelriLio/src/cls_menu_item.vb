' Holds the text, colours, font and alignment settings of a menu item in a form the XML serializer
' can write. The colour, font style and most alignment properties are marked XmlIgnore and read or
' write public string and integer fields instead, so those fields are what gets serialized. The
' module's Set_Color and Get_Color convert between Color values and the stored colour strings.
Imports System.ComponentModel
Imports System.Xml.Serialization

<Serializable()> Public Class cls_menu_item

    Private txt As String
    Private drawbackgrond As Boolean = False
    ''' <summary>
    ''' Starts as the ARGB integer written as a string (white is "-1"), which Set_Color reads
    ''' through its single-part branch; once BackColor is assigned it becomes "R,G,B" text.
    ''' </summary>
    Public backclr As String = Color.White.ToArgb
    Public fntcolor As String = Color.Black.ToArgb
    Private itemFntName As String = "Tahoma"
    Private itemfntsize As Single = 10
    ''' <summary>
    ''' Font style and the alignment and format-flag fields below are kept as integers, and the
    ''' matching typed properties convert on each get and set.
    ''' </summary>
    Public itemfntstyle As Integer = FontStyle.Regular
    Public txtallign As Integer = StringAlignment.Center
    Public docallign As Integer = StringAlignment.Center
    Public txtTrimming As Integer = StringFormatFlags.NoWrap

    Public Sub New()

    End Sub
    ''' <summary>
    ''' Builds an item whose background is drawn, in the system Control colour, whereas the
    ''' parameterless constructor leaves DisplayBackGround False and the back colour white.
    ''' </summary>
    Public Sub New(ByVal vl As String)
        Text = vl
        DisplayBackGround = True
        BackColor = Color.FromKnownColor(KnownColor.Control)
    End Sub

    Public Property Text() As String
        Get
            Return Me.txt
        End Get
        Set(ByVal Value As String)
            Me.txt = Value
        End Set
    End Property
    <System.ComponentModel.DefaultValue(GetType(Boolean), "False")> _
    Public Property DisplayBackGround() As Boolean
        Get
            Return drawbackgrond
        End Get
        Set(ByVal value As Boolean)
            drawbackgrond = value
        End Set
    End Property

    <XmlIgnore()> _
    <DefaultValue(GetType(Color), "White")> _
    Public Property BackColor() As Color
        Get
            Return Set_Color(backclr)
        End Get
        Set(ByVal Value As Color)

            ' Get_Color keeps only red, green and blue, so any alpha in the assigned colour is
            ' lost and the colour reads back opaque.
            Me.backclr = Get_Color(Value)
        End Set
    End Property


    <XmlIgnore()> _
       <DefaultValue(GetType(Color), "0,0,0")> _
       Public Property ForeColor() As Color
        Get
            Return Set_Color(fntcolor)
        End Get
        Set(ByVal Value As Color)
            Me.fntcolor = Get_Color(Value)
        End Set
    End Property
    <System.ComponentModel.DefaultValue("Tahoma")> _
<System.ComponentModel.TypeConverter( _
       GetType(System.Drawing.FontConverter.FontNameConverter))> _
    Public Property ItemFontName() As String
        Get
            Return Me.itemFntName
        End Get
        Set(ByVal Value As String)
            Me.itemFntName = Value
        End Set
    End Property


    <System.ComponentModel.DefaultValue(10.0F)> _
    Public Property ItemFontSize() As Single
        Get
            Return Me.itemfntsize
        End Get
        Set(ByVal Value As Single)
            Me.itemfntsize = Value
        End Set
    End Property


    <XmlIgnore()> _
    <DefaultValue(GetType(System.Drawing.FontStyle), "Regular")> _
    Public Property ItemsFontStyle() As FontStyle
        Get
            Return Me.itemfntstyle
        End Get
        Set(ByVal Value As FontStyle)
            Me.itemfntstyle = Value
        End Set
    End Property

    <Bindable(True)> _
    <DefaultValue(GetType(System.Drawing.StringAlignment), "Center")> _
    Public Property TextAlignment() As StringAlignment
        Get
            Return Me.txtallign
        End Get
        Set(ByVal Value As StringAlignment)
            Me.txtallign = Value
        End Set
    End Property
    <XmlIgnore()> _
    <DefaultValue(GetType(System.Drawing.StringAlignment), "Center")> _
   Public Property LineAlignment() As StringAlignment
        Get
            Return Me.docallign
        End Get
        Set(ByVal Value As StringAlignment)
            Me.docallign = Value
        End Set
    End Property
    <XmlIgnore()> _
    <DefaultValue(GetType(System.Drawing.StringFormatFlags), "NoWrap")> _
   Public Property Trimming() As StringFormatFlags
        Get
            Return Me.txtTrimming
        End Get
        Set(ByVal Value As StringFormatFlags)
            Me.txtTrimming = Value
        End Set
    End Property


End Class

Module mdl_menu_item
    Public Function Set_Color(ByVal vl As String) As Color
        ' Splitting on commas tells the stored forms apart: three parts are "R,G,B", four are
        ' "A,R,G,B" with the alpha part skipped, and a single part is a whole ARGB integer, for
        ' example "-1" giving white.
        Dim pts() As String = vl.Split(",")
        Select Case pts.Length
            Case 2, 3
                ' Each part is converted implicitly to Integer and must lie between 0 and 255,
                ' otherwise Color.FromArgb throws.
                Return Color.FromArgb(pts(0), pts(1), pts(2))
            Case 4
                Return Color.FromArgb(pts(1), pts(2), pts(3))
            Case Else
                Return Color.FromArgb(vl)

        End Select
    End Function
    Public Function Get_Color(ByVal c As Color) As String
        ' Produces the three-part form that Set_Color reads back; Color.Red becomes "255,0,0".
        Return c.R & "," & c.G & "," & c.B
    End Function
End Module
