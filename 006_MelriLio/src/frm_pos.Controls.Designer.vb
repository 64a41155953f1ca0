Partial Class frm_pos
    Inherits myform

    Friend WithEvents dg_order_details As System.Windows.Forms.DataGridView
    Friend WithEvents btn_delete_item As System.Windows.Forms.Button
    Friend WithEvents btn_add_qty As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents btn_exit As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txt_total_bill As System.Windows.Forms.Label
    Friend WithEvents btn_qty As System.Windows.Forms.Button
    Friend WithEvents btn_discount As System.Windows.Forms.Button
    Friend WithEvents btn_job_order_mode As System.Windows.Forms.Button
    Friend WithEvents img_items As System.Windows.Forms.ImageList
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents pnl_item_goups As System.Windows.Forms.Panel
    Friend WithEvents Usr_selected_item_modifier1 As MelriLio.usr_selected_item_modifier
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btn_service_charge As System.Windows.Forms.Button
    Friend WithEvents FlowLayoutPanel2 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents pnl_comment As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lbl_comment As System.Windows.Forms.Label
    Friend WithEvents pnl_alias As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lbl_alias As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanel3 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents pnl_customer As System.Windows.Forms.Panel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lbl_customer As System.Windows.Forms.Label
    Friend WithEvents pnl_waiter As System.Windows.Forms.Panel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lbl_waiter_name As System.Windows.Forms.Label
    Friend WithEvents txt_barcode As System.Windows.Forms.TextBox
    Friend WithEvents Button26 As System.Windows.Forms.Button
    Friend WithEvents pnl_dine_in As System.Windows.Forms.Panel
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lbl_table_no As System.Windows.Forms.Label
    Friend WithEvents btn_price As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents btn_vat As System.Windows.Forms.Button
    Friend WithEvents lbl_vat As System.Windows.Forms.Label
    Friend WithEvents pnl_header As System.Windows.Forms.Panel
    Friend WithEvents lbl_shift_info As System.Windows.Forms.Label
    Friend WithEvents btn_desktop As System.Windows.Forms.Button
    Friend WithEvents Usr_functions1 As MelriLio.usr_functions
    Friend WithEvents Usr_menu1 As MelriLio.usr_menu
    Friend WithEvents Usr_menu_groups As MelriLio.usr_menu
    Friend WithEvents btn_line_discount As System.Windows.Forms.Button
    Friend WithEvents lbl_caller_id_status As System.Windows.Forms.Label

    Private _CallerMobile As String

    Public Property CallerMobile() As String
        Get
            Return _CallerMobile
        End Get
        Set(ByVal value As String)
            _CallerMobile = value
        End Set
    End Property
End Class
