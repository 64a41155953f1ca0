' Holds account and closing-period ids for inventory postings as plain public fields.
Option Strict Off
Option Explicit On

Public Class invnetory_parameteres

    Public closing_inventory_period_id As Integer
    Public purchase_acc_id As Integer
    Public cost_of_sales_acc_id As Integer
    Public inventory_acc_id As Integer


End Class
