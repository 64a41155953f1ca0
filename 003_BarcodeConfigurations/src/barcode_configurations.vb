' Holds every setting for one printed barcode sticker: the sticker size and printer, the barcode
' and its command language, and five text blocks (company, product, price, production date, expiry
' date), each with its own location, rotation and font. The class is Serializable and its
' properties carry ComponentModel attributes. Category groups them in a property grid,
' DefaultValue marks the value the grid treats as unchanged and restores on Reset, and Bindable
' allows data binding. DefaultValue does not assign anything, so actual starting values come only
' from the constructor and the field initializers.
Imports System.ComponentModel
Imports System.Drawing
<Serializable>
Public Class barcode_configurations

    ''' <summary>
    ''' Each member takes its number from GraphicsUnit, so a value can be cast straight to
    ''' GraphicsUnit without a lookup.
    ''' </summary>
    Public Enum MeasureUnit
        Pixel = GraphicsUnit.Pixel
        Inch = GraphicsUnit.Inch
        Millimeter = GraphicsUnit.Millimeter
    End Enum
    ''' <summary>
    ''' Values count quarter turns, so the value times 90 gives the angle; for example,
    ''' ROTATE_270_DEGREES = 3 gives 270.
    ''' </summary>
    Public Enum Rotation
        NO_ROTATION = 0
        ROTATE_90_DEGREES = 1
        ROTATE_180_DEGREES = 2
        ROTATE_270_DEGREES = 3
    End Enum
    ''' <summary>
    ''' Chooses which printer command language the sticker is produced in.
    ''' </summary>
    Public Enum CommandPrinterType
        ZPL = 0
        EPL = 1
    End Enum
    ''' <summary>
    ''' Every member is a distinct power of two, so formats combine with Or and are tested with And;
    ''' for example, CODE_39 Or CODE_128 is 4 + 16 = 20.
    ''' </summary>
    <Flags>
    Public Enum BarcodeType
        AZTEC = 1
        CODABAR = 2
        CODE_39 = 4
        CODE_93 = 8
        CODE_128 = 16
        DATA_MATRIX = 32
        EAN_8 = 64
        EAN_13 = 128
        ITF = 256
        MAXICODE = 512
        PDF_417 = 1024
        QR_CODE = 2048
        RSS_14 = 4096
        RSS_EXPANDED = 8192
        UPC_A = 16384
        UPC_E = 32768
        UPC_EAN_EXTENSION = 65536
        MSI = 131072
        PLESSEY = 262144
        IMB = 524288
        PHARMA_CODE = 1048576
        ''' <summary>
        ''' Combines eleven linear formats into one mask, 61918. The 2D formats such as AZTEC,
        ''' DATA_MATRIX, PDF_417 and QR_CODE are outside it, so (format And All_1D) &lt;&gt; 0 is
        ''' True only when a 1D format is present.
        ''' </summary>
        All_1D = UPC_A Or UPC_E Or EAN_8 Or EAN_13 Or CODE_39 Or CODE_93 Or CODE_128 Or CODABAR Or ITF Or RSS_14 Or RSS_EXPANDED
    End Enum
    ''' <summary>
    ''' Sizes run from 1 (SMALLEST) to 5 (LARGEST), so a larger number always means a larger font
    ''' and sizes can be compared numerically.
    ''' </summary>
    Public Enum Barcode_Font As Integer
        LARGEST = 5
        LARGE = 4
        NORMAL = 3
        SMALL = 2
        SMALLEST = 1
    End Enum
    ''' <summary>
    ''' The string "630, 300" is turned into a Size through Size's type converter. The constructor
    ''' assigns the same value, so a new instance shows as unchanged in the grid.
    ''' </summary>
    <Bindable(True), System.ComponentModel.Category("Sticker")>
    <System.ComponentModel.DefaultValue(GetType(Size), "630, 300")>
    Public Property Sticker_Size As Drawing.Size
    <Bindable(True), System.ComponentModel.Category("Sticker")>
    <System.ComponentModel.DefaultValue(True)>
    Public Property PrintGuid As Boolean

    ''' <summary>
    ''' The literal is Single (4.0F) to match the property type, because DefaultValue compares with
    ''' Equals and a Double 4.0 would never equal a Single 4.
    ''' </summary>
    <Bindable(True), System.ComponentModel.Category("Sticker")>
    <System.ComponentModel.DefaultValue(4.0F)>
    Public Property GuidBorderSize As Single
    <Bindable(True), System.ComponentModel.Category("Sticker")>
    <System.ComponentModel.DefaultValue("")>
    Public Property Printer_Name As String

    ''' <summary>
    ''' Properties not assigned here start at their type defaults: Nothing for strings, (0,0) for
    ''' points, False for booleans and NO_ROTATION for rotations.
    ''' </summary>
    Sub New()
        Me.CommandType = CommandPrinterType.EPL
        Me.Barcode_Height = 60
        Me.Barcode_Width = 80
        Me.Barcode = "123456789"
        Me.Sticker_Size = New Size(630, 300)

        ' A single flag is selected here, although the enum allows several formats to be combined.
        Me.BarcodeFormat = BarcodeType.CODABAR


    End Sub

#Region "Barcode"
    <Bindable(True), System.ComponentModel.Category("Barcode")>
    <System.ComponentModel.DefaultValue(CommandPrinterType.EPL)>
    Public Property CommandType As CommandPrinterType

    <Bindable(True), System.ComponentModel.Category("Barcode")>
    <System.ComponentModel.DefaultValue("123456789")>
    Public Property Barcode As String
    ''' <summary>
    ''' Position of the barcode on the sticker, in the same coordinate space as the other *_location
    ''' points.
    ''' </summary>
    <Bindable(True), System.ComponentModel.Category("Barcode")>
    Public Property Barcode_location As Point
    <Bindable(True), System.ComponentModel.Category("Barcode Dimension")>
    <System.ComponentModel.DefaultValue(60)>
    Public Property Barcode_Width As Integer
    <Bindable(True), System.ComponentModel.Category("Barcode Dimension")>
    <System.ComponentModel.DefaultValue(80)>
    Public Property Barcode_Height As Integer

    <Bindable(True), System.ComponentModel.Category("Barcode Dimension")>
    Public Property Display_Barcode_Text As Boolean

    <Bindable(True), System.ComponentModel.Category("Barcode")>
    Public Property BarcodeFormat As BarcodeType

#End Region
#Region "Company"
    <Bindable(True), System.ComponentModel.Category("Company")>
    Public Property Company_Name As String
    <Bindable(True), System.ComponentModel.Category("Company")>
    Public Property Company_location As Point
    <Bindable(True), System.ComponentModel.Category("Company")>
    Public Property CompanyRotation As Rotation
    ''' <summary>
    ''' An explicit backing field with an initializer makes the font name start as "Tahoma",
    ''' matching its DefaultValue; an auto-property would start as Nothing. The Product, Price,
    ''' PRODATE and EXPDATE sections repeat this pattern.
    ''' </summary>
    Dim cmpFntName As String = "Tahoma"
    <System.ComponentModel.Category("Company")>
    <System.ComponentModel.DefaultValue("Tahoma")>
    <TypeConverter(GetType(FontConverter.FontNameConverter))>
    Public Property Company_FontName As String
        Get
            Return Me.cmpFntName
        End Get
        Set(ByVal value As String)
            Me.cmpFntName = value
        End Set
    End Property
    ''' <summary>
    ''' The size starts at 10. It has no DefaultValue, so the grid has no reference value to reset
    ''' it to.
    ''' </summary>
    Dim cmpfntsize As Single = 10
    <System.ComponentModel.Category("Company")>
    Public Property Company_FontSize As Single
        Get
            Return Me.cmpfntsize
        End Get
        Set(ByVal value As Single)
            Me.cmpfntsize = value
        End Set
    End Property
    ''' <summary>
    ''' FontStyle is a flags enum, so styles combine; for example, FontStyle.Bold Or
    ''' FontStyle.Italic gives bold italic text.
    ''' </summary>
    Dim cmpfntstyle As FontStyle = FontStyle.Regular
    <System.ComponentModel.Category("Company")>
    Public Property Company_FontStyle As FontStyle
        Get
            Return Me.cmpfntstyle
        End Get
        Set(ByVal value As FontStyle)
            Me.cmpfntstyle = value
        End Set
    End Property

#End Region
#Region "Product"
    <Bindable(True), System.ComponentModel.Category("Product")>
    Public Property ProductText As String
    <Bindable(True), System.ComponentModel.Category("Product")>
    Public Property Product_location As Point
    <Bindable(True), System.ComponentModel.Category("Product")>
    Public Property ProductRotation As Rotation
    ''' <summary>
    ''' The product text has its own font fields, separate from the company ones, so changing one
    ''' block's font never affects another.
    ''' </summary>
    Dim ProductFntName As String = "Tahoma"
    <System.ComponentModel.Category("Product")>
    <System.ComponentModel.DefaultValue("Tahoma")>
    <TypeConverter(GetType(FontConverter.FontNameConverter))>
    Public Property Product_FontName As String
        Get
            Return Me.ProductFntName
        End Get
        Set(ByVal value As String)
            Me.ProductFntName = value
        End Set
    End Property
    Dim Productfntsize As Single = 10
    <System.ComponentModel.Category("Product")>
    Public Property Product_FontSize As Single
        Get
            Return Me.Productfntsize
        End Get
        Set(ByVal value As Single)
            Me.Productfntsize = value
        End Set
    End Property
    Dim Productfntstyle As FontStyle = FontStyle.Regular
    <System.ComponentModel.Category("Product")>
    Public Property Product_FontStyle As FontStyle
        Get
            Return Me.Productfntstyle
        End Get
        Set(ByVal value As FontStyle)
            Me.Productfntstyle = value
        End Set
    End Property
#End Region
#Region " Price"
    <Bindable(True), System.ComponentModel.Category("Price")>
    Public Property PriceText As String
    <Bindable(True), System.ComponentModel.Category("Price")>
    Public Property Price_location As Point
    <Bindable(True), System.ComponentModel.Category("Price")>
    Public Property PriceRotation As Rotation
    ''' <summary>
    ''' The Description text appears in the grid's help pane. The default " BD #" places the price
    ''' value where the # stands, after a leading space and the currency text.
    ''' </summary>
    <Bindable(True), System.ComponentModel.Category("Price"), System.ComponentModel.Description("You can use # to fix price value location")>
    <System.ComponentModel.DefaultValue(" BD #")>
    Public Property Currency As String

    ''' <summary>
    ''' With a .NET numeric format string such as "0.000", a price of 2.5 formats as "2.500" and 2.5
    ''' with "0.00" gives "2.50". The description names "-1" as the value meaning no formatting.
    ''' </summary>
    <Bindable(True), System.ComponentModel.Category("Price"), System.ComponentModel.Description("Format Example : 0.000 Or 0.00 , If you do not want format so but -1")>
    <System.ComponentModel.DefaultValue("0.000")>
    Public Property Currency_Format As String

    Dim PriceFntName As String = "Tahoma"
    <System.ComponentModel.Category("Price")>
    <System.ComponentModel.DefaultValue("Tahoma")>
    <TypeConverter(GetType(FontConverter.FontNameConverter))>
    Public Property Price_FontName As String
        Get
            Return Me.PriceFntName
        End Get
        Set(ByVal value As String)
            Me.PriceFntName = value
        End Set
    End Property
    Dim Pricefntsize As Single = 10
    <System.ComponentModel.Category("Price")>
    Public Property Price_FontSize As Single
        Get
            Return Me.Pricefntsize
        End Get
        Set(ByVal value As Single)
            Me.Pricefntsize = value
        End Set
    End Property
    Dim Pricefntstyle As FontStyle = FontStyle.Regular
    <System.ComponentModel.Category("Price")>
    Public Property Price_FontStyle As FontStyle
        Get
            Return Me.Pricefntstyle
        End Get
        Set(ByVal value As FontStyle)
            Me.Pricefntstyle = value
        End Set
    End Property
#End Region
#Region "PRODATE"
    ''' <summary>
    ''' Print_PRO starts False, so the production date block is off until it is switched on; the
    ''' location, rotation and font below describe it when it is printed.
    ''' </summary>
    <Bindable(True), System.ComponentModel.Category("PRODATE")>
    Public Property Print_PRO As Boolean
    <Bindable(True), System.ComponentModel.Category("PRODATE")>
    Public Property PRO_Text As String
    <Bindable(True), System.ComponentModel.Category("PRODATE")>
    Public Property PRO_location As Point
    <Bindable(True), System.ComponentModel.Category("PRODATE")>
    Public Property PRO_Rotation As Rotation
    ''' <summary>
    ''' This is the same initializer-backed font pattern as the company block, scoped to the
    ''' production date text.
    ''' </summary>
    Dim PRODATEFntName As String = "Tahoma"
    <System.ComponentModel.Category("PRODATE")>
    <System.ComponentModel.DefaultValue("Tahoma")>
    <TypeConverter(GetType(FontConverter.FontNameConverter))>
    Public Property PRODATE_FontName As String
        Get
            Return Me.PRODATEFntName
        End Get
        Set(ByVal value As String)
            Me.PRODATEFntName = value
        End Set
    End Property
    Dim PRODATEfntsize As Single = 10
    <System.ComponentModel.Category("PRODATE")>
    Public Property PRODATE_FontSize As Single
        Get
            Return Me.PRODATEfntsize
        End Get
        Set(ByVal value As Single)
            Me.PRODATEfntsize = value
        End Set
    End Property
    Dim PRODATEfntstyle As FontStyle = FontStyle.Regular
    <System.ComponentModel.Category("PRODATE")>
    Public Property PRODATE_FontStyle As FontStyle
        Get
            Return Me.PRODATEfntstyle
        End Get
        Set(ByVal value As FontStyle)
            Me.PRODATEfntstyle = value
        End Set
    End Property


#End Region
#Region "EXPDATE"
    ''' <summary>
    ''' Print_EXP starts False and gates the expiry date block the same way Print_PRO gates the
    ''' production date.
    ''' </summary>
    <Bindable(True), System.ComponentModel.Category("EXPDATE")>
    Public Property Print_EXP As Boolean
    <Bindable(True), System.ComponentModel.Category("EXPDATE")>
    Public Property EXP_Text As String
    <Bindable(True), System.ComponentModel.Category("EXPDATE")>
    Public Property EXP_location As Point
    <Bindable(True), System.ComponentModel.Category("EXPDATE")>
    Public Property EXP_Rotation As Rotation
    Dim EXPDATEFntName As String = "Tahoma"
    <System.ComponentModel.Category("EXPDATE")>
    <System.ComponentModel.DefaultValue("Tahoma")>
    <TypeConverter(GetType(FontConverter.FontNameConverter))>
    Public Property EXPDATE_FontName As String
        Get
            Return Me.EXPDATEFntName
        End Get
        Set(ByVal value As String)
            Me.EXPDATEFntName = value
        End Set
    End Property
    Dim EXPDATEfntsize As Single = 10
    <System.ComponentModel.Category("EXPDATE")>
    Public Property EXPDATE_FontSize As Single
        Get
            Return Me.EXPDATEfntsize
        End Get
        Set(ByVal value As Single)
            Me.EXPDATEfntsize = value
        End Set
    End Property
    ''' <summary>
    ''' This backing field starts as FontStyle.Regular, which is 0, so no style bits are set until a
    ''' user chooses some.
    ''' </summary>
    Dim EXPDATEfntstyle As FontStyle = FontStyle.Regular
    <System.ComponentModel.Category("EXPDATE")>
    Public Property EXPDATE_FontStyle As FontStyle
        Get
            Return Me.EXPDATEfntstyle
        End Get
        Set(ByVal value As FontStyle)
            Me.EXPDATEfntstyle = value
        End Set
    End Property
#End Region
End Class
