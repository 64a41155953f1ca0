''' <summary>
''' Receipt paper size (millimetres) and page margins, kept as XML in the POS parameter
''' "printer_settings" and edited in a PropertyGrid.
''' </summary>
<Serializable()>
Public Class cls_receipt_settings
    Public Property PeperSize As Size = New Size(76, 3762)
    Public Property Global_Top_Margin As Double
    Public Property Global_Bottom_Margin As Double
    Public Property Global_Left_Margin As Double
    Public Property Global_Right_Margin As Double
End Class

''' <summary>
''' Which sections the shift (X) and day (Z) reports show, kept as XML in the branch parameter
''' cls_x_z_report_settings. Every section is shown unless the settings say otherwise.
''' </summary>
<Serializable()>
Public Class cls_x_z_report_settings
    Public Property Display_Day_Cash_Report As Boolean = True
    Public Property Display_Day_Sales_Summary As Boolean = True
    Public Property Display_Day_Payment_Mode_Summary As Boolean = True
    Public Property Display_Day_Order_Mode_Summary As Boolean = True
    Public Property Display_Day_Vat_Summary As Boolean = True
    Public Property Display_Day_Items_Summary As Boolean = True
    Public Property Display_Day_Category_Summary As Boolean = True
    Public Property Display_Day_Cost_Center_Summary As Boolean = True
    Public Property Display_Day_Cash_Transactions_Summary As Boolean = True
    Public Property Display_Shift_Cash_Report As Boolean = True
    Public Property Display_Shift_Sales_Summary As Boolean = True
    Public Property Display_Shift_Payment_Mode_Summary As Boolean = True
    Public Property Display_Shift_Order_Mode_Summary As Boolean = True
    Public Property Display_Shift_Vat_Summary As Boolean = True
    Public Property Display_Shift_Items_Summary As Boolean = True
    Public Property Display_Shift_Category_Summary As Boolean = True
    Public Property Display_Shift_Cost_Center_Summary As Boolean = True
    Public Property Display_Shift_Cash_Transactions_Summary As Boolean = True
End Class

''' <summary>VAT settings of the branch (branch parameter VAT_Settings, as XML).</summary>
<Serializable()>
Public Class cls_vat_settings
End Class

''' <summary>Layout of the POS screen's group buttons (branch parameter POS_Design, as XML).</summary>
<Serializable()>
Public Class cls_pos_design_settings
    Public Property Group_Columns As Integer = 1
    Public Property Group_Rows As Integer = 8
End Class
