''' <summary>
''' Holds the colors, fonts, alignments and grid size used to draw a menu of groups and items,
''' grouped by category for a property grid and shaped for XML serialization. Each Color property
''' keeps its value as an "R,G,B" string in a public field. Its setter converts through Get_Color
''' and its getter parses back through Set_Color, and the Color property itself is XmlIgnore, so
''' only the string is written. Alignments and font styles work the same way: the enum properties
''' are ignored by XML and their values live in public Integer fields.
''' </summary>
<Serializable>
Public Class cl_menu_design
    ''' <summary>
    ''' XmlSerializer writes the public Integer field groupnameallign in place of this ignored enum
    ''' property.
    ''' </summary>
    <System.ComponentModel.Category("Groups")>
    <ComponentModel.DefaultValue(StringAlignment.Center)>
    <Xml.Serialization.XmlIgnore>
    Public Property GroupNameAlignment() As StringAlignment
        Get
            Return groupnameallign
        End Get

        Set(ByVal value As StringAlignment)
            groupnameallign = value
        End Set
    End Property
    ''' <summary>
    ''' FontNameConverter gives the property grid a list of installed font names to pick from. This
    ''' property is not XmlIgnore, so the private field is serialized through it.
    ''' </summary>
    <System.ComponentModel.Category("Groups")>
    <ComponentModel.DefaultValue("Tahoma")>
    <System.ComponentModel.TypeConverter(GetType(System.Drawing.FontConverter.FontNameConverter))>
    Public Property GroupFontName() As String
        Get
            Return grpFntName
        End Get

        Set(ByVal value As String)
            grpFntName = value
        End Set
    End Property
    <System.ComponentModel.Category("Groups")>
    <ComponentModel.DefaultValue(10.0F)>
    Public Property GroupFontSize() As Single
        Get
            Return grpfntsize
        End Get

        Set(ByVal value As Single)
            grpfntsize = value
        End Set
    End Property
    ''' <summary>
    ''' Parses a stored color string back into a Color. Three comma-separated parts are read as red,
    ''' green and blue, so "0,0,0" gives black. Four parts skip the first and use the last three, so
    ''' "255,10,20,30" gives RGB 10,20,30. Each part becomes an Integer by implicit conversion, so a
    ''' non-numeric part throws, and FromArgb throws for a value outside 0 to 255.
    ''' </summary>
    Public Function Set_Color(ByVal vl As String) As System.Drawing.Color
        Dim clr As System.Drawing.Color
        Dim re() = vl.Split(","c)
        If re.Length = 2 OrElse re.Length = 3 Then
            clr = System.Drawing.Color.FromArgb(re(0), re(1), re(2))
        ElseIf re.Length = 4 Then
            clr = System.Drawing.Color.FromArgb(re(1), re(2), re(3))

        Else
            Color.FromArgb(0, 0, 0)
        End If
        Return clr
    End Function
    ''' <summary>
    ''' The getter parses grpbackclr on every read, so a change takes effect only when a Color is
    ''' assigned back.
    ''' </summary>
    <System.ComponentModel.Category("Groups")>
    <Xml.Serialization.XmlIgnore>
    Public Property GroupBackColor() As System.Drawing.Color
        Get
            Return Set_Color(grpbackclr)
        End Get

        Set(ByVal value As System.Drawing.Color)
            grpbackclr = Get_Color(value)
        End Set
    End Property
    <System.ComponentModel.Category("Groups")>
    <Xml.Serialization.XmlIgnore>
    Public Property GroupFontColor() As System.Drawing.Color
        Get
            Return Set_Color(grpfntcolor)
        End Get

        Set(ByVal value As System.Drawing.Color)
            grpfntcolor = Get_Color(value)
        End Set
    End Property
    ''' <summary>
    ''' Only R, G and B are written, so alpha is lost: a half-transparent color comes back fully
    ''' opaque after a round trip through Set_Color.
    ''' </summary>
    Public Function Get_Color(ByVal c As System.Drawing.Color) As String
        Return c.R & "," & c.G & "," & c.B
    End Function
    ''' <summary>
    ''' The style flags are serialized through the Integer field groupfntstyle, so Bold Or Italic is
    ''' stored as their sum, 3.
    ''' </summary>
    <System.ComponentModel.Category("Groups")>
    <Xml.Serialization.XmlIgnore>
    <ComponentModel.DefaultValue(0)>
    Public Property GroupFontStyle() As System.Drawing.FontStyle
        Get
            Return groupfntstyle
        End Get

        Set(ByVal value As System.Drawing.FontStyle)
            groupfntstyle = value
        End Set
    End Property

    <System.ComponentModel.Category("Items")>
    <ComponentModel.DefaultValue("Tahoma")>
    <System.ComponentModel.TypeConverter(GetType(System.Drawing.FontConverter.FontNameConverter))>
    Public Property ItemFontName() As String
        Get
            Return itemFntName

        End Get

        Set(ByVal value As String)
            itemFntName = value
        End Set
    End Property
    <System.ComponentModel.Category("Items")>
    <ComponentModel.DefaultValue(10.0F)>
    Public Property ItemFontSize() As Single
        Get
            Return itemfntsize
        End Get
        Set(ByVal value As Single)
            itemfntsize = value
        End Set
    End Property

    <System.ComponentModel.Category("Items")>
    <Xml.Serialization.XmlIgnore>
    Public Property ItemFontColor() As System.Drawing.Color
        Get
            Return Set_Color(itemfntcolor)
        End Get

        Set(ByVal value As System.Drawing.Color)
            itemfntcolor = Get_Color(value)
        End Set
    End Property
    <System.ComponentModel.Category("Items")>
    <Xml.Serialization.XmlIgnore>
    Public Property ItemBackColor() As System.Drawing.Color
        Get
            Return Set_Color(itembackclr)
        End Get

        Set(ByVal value As System.Drawing.Color)
            itembackclr = Get_Color(value)
        End Set
    End Property
    <System.ComponentModel.Category("Items")>
    <ComponentModel.DefaultValue(0)>
    <Xml.Serialization.XmlIgnore>
    Public Property ItemsFontStyle() As System.Drawing.FontStyle
        Get
            Return itemfntstyle
        End Get

        Set(ByVal value As System.Drawing.FontStyle)
            itemfntstyle = value
        End Set
    End Property
    <System.ComponentModel.Category("Items")>
    <ComponentModel.DefaultValue(StringAlignment.Center)>
    <Xml.Serialization.XmlIgnore>
    Public Property ItemNameAlignment() As StringAlignment
        Get
            Return txtallign
        End Get

        Set(ByVal value As StringAlignment)
            txtallign = value
        End Set
    End Property
    ''' <summary>
    ''' This property has no DefaultValue and its field no initializer, so the column and row counts
    ''' both start at 0.
    ''' </summary>
    <System.ComponentModel.Category("Items")>
    Public Property ItemsColumnsCount() As Integer
        Get
            Return columncount
        End Get

        Set(ByVal value As Integer)
            columncount = value
        End Set
    End Property
    <System.ComponentModel.Category("Items")>
    Public Property ItemsRowsCount() As Integer
        Get
            Return rowcount
        End Get

        Set(ByVal value As Integer)
            rowcount = value
        End Set
    End Property
    ''' <summary>
    ''' The public fields are what XmlSerializer writes for the ignored Color, alignment and style
    ''' properties. The private fields are serialized through their properties.
    ''' </summary>
    Public groupnameallign As Integer = StringAlignment.Center
    Private grpFntName As String = "Tahoma"
    Private grpfntsize As Single = 10
    Public grpbackclr As String = "255,255,255", grpfntcolor As String = "0,0,0"
    Public groupfntstyle As Integer
    Private itemFntName As String = "Tahoma"
    Public itemfntsize As Single = 10, itemfntcolor As String = "0,0,0", itembackclr As String = "255,255,255"
    Public itemfntstyle As Integer
    Public txtallign As Integer = StringAlignment.Center
    Private columncount, rowcount As Integer
    ''' <summary>
    ''' Reapplies the defaults through the property setters, so colors pass through Get_Color.
    ''' XmlSerializer runs this constructor before it applies stored values, so values read from XML
    ''' replace these.
    ''' </summary>
    Public Sub New()
        GroupBackColor = Color.White
        ItemBackColor = Color.White
        GroupFontColor = Color.Black
        ItemFontColor = Color.Black
        GroupFontName = "tahoma"
        GroupFontSize = 10
        ItemFontName = "tahoma"
        ItemFontSize = 10
    End Sub
End Class
