''' <summary>Picks the waiter of an order: any active employee (Tag = emp_id, Text = name).</summary>
Public Class frm_car_seller_driver
    Inherits frm_select_driver
    Protected Overrides ReadOnly Property Employees_Sql As String
        Get
            Return "select emp_id, emp_name from hr_employee_master where active = 1"
        End Get
    End Property
End Class
