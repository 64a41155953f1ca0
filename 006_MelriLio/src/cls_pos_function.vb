<Serializable()> Public Class cls_pos_function
    Private ID As Integer
    Private FntName As String = "Tahoma"
    Private fntsize As Single = 10
    Private backclr As Color = Color.White
    Private fntcolor As Color = Color.Black
    Private fntstyle As FontStyle
    Private imgname As Image
    ''' <summary>
    ''' The DefaultValue must stay equal to the field initializer above; otherwise a property grid
    ''' shows "Tahoma" as changed. FontNameConverter offers the installed font family names as
    ''' choices.
    ''' </summary>
    <System.ComponentModel.DefaultValue("Tahoma"), _
    System.ComponentModel.TypeConverterAttribute(GetType(System.Drawing.FontConverter.FontNameConverter))> _
    Public Property FontName As String
        Get
            Return FntName
        End Get
        Set(ByVal value As String)
            FntName = value
        End Set
    End Property
    ''' <summary>
    ''' The default is given as a Single literal so it compares equal to fntsize's initial 10.
    ''' </summary>
    <System.ComponentModel.DefaultValue(10.0F)> _
    Public Property FontSize As Single
        Get
            Return fntsize
        End Get
        Set(ByVal value As Single)
            fntsize = value
        End Set
    End Property
    ''' <summary>
    ''' With no DefaultValue attribute, a property grid treats any colour here as a non-default
    ''' value.
    ''' </summary>
    Public Property BackColor As Color
        Get
            Return backclr
        End Get
        Set(ByVal value As Color)
            backclr = value
        End Set
    End Property
    Public Property FontColor As Color
        Get
            Return fntcolor
        End Get
        Set(ByVal value As Color)
            fntcolor = value
        End Set
    End Property
    ''' <summary>
    ''' 0 is FontStyle.Regular, the value fntstyle holds when unset.
    ''' </summary>
    <System.ComponentModel.DefaultValue(0I)> _
    Public Property FontStyle As FontStyle
        Get
            Return fntstyle
        End Get
        Set(ByVal value As FontStyle)
            fntstyle = value
        End Set
    End Property
    ''' <summary>
    ''' The setter stores the caller's Image reference, so both share one object.
    ''' </summary>
    Public Property Image As Image
        Get
            Return imgname
        End Get
        Set(ByVal value As Image)
            imgname = value
        End Set
    End Property
End Class
