' Loads every customer address row, with the customer name and the city and country names, into
' the form's dataset when the form opens, and shows it in the grid. The save button writes that
' same in-memory dataset to a file, so it exports whatever the load filled, or nothing if the load
' failed.
Imports System.Data.SqlClient

Public Class pop_customer_details_report
    ''' <summary>
    ''' Shared by the load handler, which fills table "load_delivery_customer_report", and the save
    ''' button, which writes it out.
    ''' </summary>
    Dim dst_load_delivery_customer_report As New DataSet

    Private Sub pop_customer_details_report_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try

            Dim Connect As SqlConnection = Get_Connection()
            Dim sql As String

                ' The inner joins keep only address links that match both an address and a
                ' customer, while the left joins keep addresses with no city or country, leaving
                ' those name columns null.
                sql = "SELECT sl_customer_master.customer_name_en, sys_address_object.address_type_id, sys_country_master.country_en_name, sys_city_master.city_en_name, sys_address_master.block, " & _
                     "sys_address_master.road, sys_address_master.building, sys_address_master.flat, sys_address_master.fax, sys_address_master.mobile, sys_address_master.phone, sys_address_master.email, sys_address_master.website, " & _
                    "sys_address_master.other FROM  sys_address_object INNER JOIN   sys_address_master ON sys_address_object.address_id = sys_address_master.address_id " & _
                    "INNER JOIN  sl_customer_master ON sys_address_object.objectid = sl_customer_master.customer_id LEFT OUTER JOIN   sys_city_master ON sys_address_master.city_id = sys_city_master.city_id " & _
                    "LEFT OUTER JOIN                          sys_country_master ON sys_address_master.country_id = sys_country_master.country_id"

            Dim com As New SqlCommand(sql, Connect)
            com.CommandType = CommandType.Text
            Dim _da As New SqlDataAdapter(com)
            _da.Fill(dst_load_delivery_customer_report, "load_delivery_customer_report")
            If Not IsNothing(Connect) Then
                Connect.Close()
                ' ClearAllPools empties every pooled connection in the process, not just this one.
                SqlConnection.ClearAllPools()
                Connect.Dispose()
            End If
            ' The DataMember picks the named table out of the bound dataset.
            DataGridView1.DataSource = dst_load_delivery_customer_report
            DataGridView1.DataMember = "load_delivery_customer_report"

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim dialog As New SaveFileDialog
        dialog.Filter = "Excel Files (*.xls*)|*.xls"
        If dialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' WriteXml writes the dataset as XML text whatever extension the chosen file name has.
            dst_load_delivery_customer_report.WriteXml(dialog.FileName)
        End If
    End Sub
End Class
