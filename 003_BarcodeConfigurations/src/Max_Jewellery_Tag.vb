' Holds every setting needed to lay out and print one jewellery sticker: the target printer, copy
' count and sticker size, then a repeated group for each printable element (barcode, item name,
' total, gold, pearls, dimon, stone and silver weights, sale price, shop name). Each group pairs a
' Print_ flag with its text, a Point position and a font size. The class has no methods, so
' drawing and printing code must read these values. Bindable marks each property for data binding,
' and Category groups the properties under headings in a property grid.
Imports System.ComponentModel
Imports System.Drawing
''' <summary>
''' Runtime serialization can persist the whole tag because every property is an auto-property of a
''' serializable type: String, Integer, Boolean, the Size and Point structs, or an enum.
''' </summary>
<Serializable>
Public Class Max_Jewellery_Tag

    'Printer Setting
    Public Property Printer_Name As String
    ''' <summary>
    ''' Qty is the only property with an initializer. A new instance starts at one copy, while every
    ''' other Integer, including the font sizes and Barcode_Height, starts at zero until it is set.
    ''' </summary>
    Public Property Qty As Integer = 1

    ''' <summary>
    ''' Sticker_Size stores width and height together as a Size, and no unit is fixed here.
    ''' </summary>
    <Bindable(True)>
    Public Property Sticker_Size As Size

    'Barcode Property
    <Bindable(True)>
    <Category("Barcode")>
    Public Property Print_Barcode As Boolean

    <Bindable(True)>
    <Category("Barcode")>
    Public Property Barcode As String

    <Bindable(True)>
    <Category("Barcode")>
    Public Property Barcode_location As Point

    ''' <summary>
    ''' This property uses the "Barcode Dimension" category rather than "Barcode", so a property
    ''' grid shows the format, height and text options under their own heading.
    ''' </summary>
    <Bindable(True)>
    <Category("Barcode Dimension")>
    Public Property Barcode_Type As ZXing.BarcodeFormat

    <Bindable(True)>
    <Category("Barcode Dimension")>
    Public Property Barcode_Height As Integer

    ''' <summary>
    ''' A Boolean that turns the human-readable text under the barcode on or off. It is separate
    ''' from Print_Barcode, which decides whether the barcode is printed at all.
    ''' </summary>
    <Bindable(True)>
    <Category("Barcode Dimension")>
    Public Property Display_Barcode_Text As Boolean

    'Item Name Property
    <Bindable(True)>
    <Category("Item Name")>
    Public Property Print_Item_Name As Boolean

    <Bindable(True)>
    <Category("Item Name")>
    Public Property Item_Name As String

    <Bindable(True)>
    <Category("Item Name")>
    Public Property Item_Name_location As Point

    <Bindable(True)>
    <Category("Item Name")>
    Public Property Item_Name_Font_size As Integer


    'Product Weight Property
    <Bindable(True)>
    <Category("Total Weight")>
    Public Property Print_Total_Weight As Boolean

    ''' <summary>
    ''' Each weight group keeps the caption (Header) and the figure (Value) as separate strings, so
    ''' nothing here parses or checks the weight as a number.
    ''' </summary>
    <Bindable(True)>
    <Category("Total Weight")>
    Public Property Total_Weight_Header As String

    <Bindable(True)>
    <Category("Total Weight")>
    Public Property Total_Weight_Value As String

    ''' <summary>
    ''' Each element's location is an independent Point, so this class does nothing to stop elements
    ''' from overlapping.
    ''' </summary>
    <Bindable(True)>
    <Category("Total Weight")>
    Public Property Total_Weight_location As Point

    <Bindable(True)>
    <Category("Total Weight")>
    Public Property Total_Weight_Font_size As Integer

    'Metal Weight Property
    <Bindable(True)>
    <Category("Gold")>
    Public Property Print_Gold_Weight As Boolean

    <Bindable(True)>
    <Category("Gold")>
    Public Property Gold_Weight_Header As String

    <Bindable(True)>
    <Category("Gold")>
    Public Property Gold_Weight_Value As String

    <Bindable(True)>
    <Category("Gold")>
    Public Property Gold_Weight_location As Point

    <Bindable(True)>
    <Category("Gold")>
    Public Property Gold_Weight_Font_size As Integer

    'Pearls / Synthetic Property
    <Bindable(True)>
    <Category("Pearls")>
    Public Property Print_Pearls_Weight As Boolean

    <Bindable(True)>
    <Category("Pearls")>
    Public Property Pearls_Weight_Header As String

    <Bindable(True)>
    <Category("Pearls")>
    Public Property Pearls_Weight_Value As String

    <Bindable(True)>
    <Category("Pearls")>
    Public Property Pearls_Weight_location As Point

    <Bindable(True)>
    <Category("Pearls")>
    Public Property Pearls_Weight_Font_size As Integer

    'Dimon Weight Property
    <Bindable(True)>
    <Category("Dimon")>
    Public Property Print_Dimon_Weight As Boolean

    <Bindable(True)>
    <Category("Dimon")>
    Public Property Dimon_Weight_Header As String

    <Bindable(True)>
    <Category("Dimon")>
    Public Property Dimon_Weight_Value As String

    <Bindable(True)>
    <Category("Dimon")>
    Public Property Dimon_Weight_location As Point

    <Bindable(True)>
    <Category("Dimon")>
    Public Property Dimon_Weight_Font_size As Integer

    'Stone Weight Property
    <Bindable(True)>
    <Category("Stone")>
    Public Property Print_Stone_Weight As Boolean

    <Bindable(True)>
    <Category("Stone")>
    Public Property Stone_Weight_Header As String

    <Bindable(True)>
    <Category("Stone")>
    Public Property Stone_Weight_Value As String

    <Bindable(True)>
    <Category("Stone")>
    Public Property Stone_Weight_location As Point

    <Bindable(True)>
    <Category("Stone")>
    Public Property Stone_Weight_Font_size As Integer

    'Silver Weight Property
    <Bindable(True)>
    <Category("Silver")>
    Public Property Print_Silver_Weight As Boolean

    <Bindable(True)>
    <Category("Silver")>
    Public Property Silver_Weight_Header As String

    <Bindable(True)>
    <Category("Silver")>
    Public Property Silver_Weight_Value As String

    <Bindable(True)>
    <Category("Silver")>
    Public Property Silver_Weight_location As Point

    <Bindable(True)>
    <Category("Silver")>
    Public Property Silver_Weight_Font_size As Integer

    ' Sale Price Property
    <Bindable(True)>
    <Category("Sale Price")>
    Public Property Print_Sale_Price As Boolean

    <Bindable(True)>
    <Category("Sale Price")>
    Public Property Sale_Price_Header As String

    <Bindable(True)>
    <Category("Sale Price")>
    Public Property Sale_Price_Value As String

    <Bindable(True)>
    <Category("Sale Price")>
    Public Property Sale_Price_location As Point

    ''' <summary>
    ''' Currency is kept apart from Sale_Price_Value, and how the two are joined is left to the code
    ''' that draws them.
    ''' </summary>
    <Bindable(True)>
    <Category("Sale Price")>
    Public Property Currency As String

    ''' <summary>
    ''' This font size is named Sale_Font_size rather than following the Sale_Price_ pattern, so
    ''' code that looks properties up by name must use this exact name.
    ''' </summary>
    <Bindable(True)>
    <Category("Sale Price")>
    Public Property Sale_Font_size As Integer


    'Shop Name Property
    <Bindable(True)>
    <Category("Shop Name")>
    Public Property Print_Shop_Name As Boolean

    <Bindable(True)>
    <Category("Shop Name")>
    Public Property Shop_Name As String

    <Bindable(True)>
    <Category("Shop Name")>
    Public Property Shop_Name_location As Point

    <Bindable(True)>
    <Category("Shop Name")>
    Public Property Shop_Name_Font_size As Integer

    ''' <summary>
    ''' StringFormatFlags is a flags enum, so its values can be combined with Or. The default of
    ''' zero sets no flags, which means horizontal text until DirectionVertical or another flag is
    ''' assigned.
    ''' </summary>
    <Bindable(True)>
    <Category("Shop Name")>
    Public Property DirectionVertical As StringFormatFlags

End Class
