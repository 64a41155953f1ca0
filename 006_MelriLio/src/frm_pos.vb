' Declares fields and disposal for a point-of-sale form built on myform, in the designer-generated
' part of a partial class. Its fields hold the form's shared state (an SQL connection, several
' datasets, paging counters and child forms), and the other parts of the class use them.
Imports System.Data.SqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm_pos
    Inherits myform

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes the base class dispose even if disposing the component container
        ' throws.
        Try
            ' Managed components are released only on explicit disposal and only if the designer
            ' created a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private WithEvents NewCall As New usr_caller_id
    Friend WithEvents Mycaller1 As New mycaller

    ''' <summary>
    ''' 1024 is the Win32 WM_USER base, so this private window message number is 1204.
    ''' </summary>
    Public Const WM_USBLINEMSG As Integer = 1024 + 180

    Private cn2 As New SqlConnection
    Dim DrawerID As Integer
    Dim UserName As String
    Dim VAT_Settings As cls_vat_settings
    Dim dst_promotions As New DataSet
    Dim dst_modifiers_group As DataSet
    Dim pr As Integer
    Dim Default_Delivery_Item As Integer = 0
    Public dst_job_order As New DataSet
    Private _items_dst As DataSet
    Public Is_loaded As Boolean = False
    Dim jobordermodeid As Integer
    Private _branch_menu_type As Integer
    Private _Logout_after_hold As Boolean
    Private _Connect_Caller_ID As Boolean
    Dim page_count As Integer
    Private _dst_selected_group As DataSet
    Private _POS_Design_Settings As cls_pos_design_settings
    Dim Selected_Row As Integer
    Dim Service_Charge_Perc As Decimal
    Dim frm_collection As New frm_pos_job_payment
    Dim temp_dst As New DataSet
    Dim page_counter As Integer = 24
    Dim page_id As Integer
    Dim frm_log_out As New frm_privilage_login
    Dim counter As Integer
    Dim poledisplayNo As Integer = 0
    Dim dst_functions As New DataSet

    ''' <summary>
    ''' Field initializers such as the New instances above run before InitializeComponent builds the
    ''' controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
