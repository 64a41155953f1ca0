' Dialog that fills a language combo box from hr_language_master, showing Arabic or English names
' according to Selected_Language and using the id as the value. Two buttons close it with OK or
' Cancel. A third opens the language master form and reloads the list once that form closes.
Imports System.Data.SqlClient

Public Class frm_employee_language
    Sub Load_language()
        Dim cn As SqlConnection = Nothing
        Dim cmd As SqlCommand = Nothing
        Dim da As SqlDataAdapter = Nothing
        Try

            cn = Get_Connection()
            Dim qr As String = "select language_master_id,language_en_name, language_ar_name from hr_language_master"
            cmd = New SqlCommand(qr, cn)
            cmd.CommandType = CommandType.Text
            Dim ds As New DataSet
            da = New SqlDataAdapter(cmd)
            ' Fill opens the closed connection itself and closes it again once the rows are read.
            da.Fill(ds, "hr_language_master")

            If Not IsNothing(cn) Then
                If cn.State = ConnectionState.Open Then
                    SqlConnection.ClearAllPools()
                    cn.Close()
                End If
                cn.Dispose()
            End If
            cmd.Dispose()

            ' The table name must match the one passed to Fill, or no table is bound.
            cmblanguage.DataSource = ds.Tables("hr_language_master")

            ' Any value other than "arabic" falls back to the English names.
            If Selected_Language = "arabic" Then
                cmblanguage.DisplayMember = "language_ar_name"
            Else
                cmblanguage.DisplayMember = "language_en_name"
            End If

            cmblanguage.ValueMember = "language_master_id"

        Catch ex As Exception
            ' Any failure in the query or the binding is shown to the user rather than raised to
            ' the caller.
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Hand)
        Finally
            ' This runs on both paths, so objects created before a failure are still released.
            If da IsNot Nothing Then da.Dispose()
            If cmd IsNot Nothing Then cmd.Dispose()
            If cn IsNot Nothing Then cn.Dispose()
        End Try
    End Sub


    Private Sub btn_save_contact_Click(sender As Object, e As EventArgs) Handles btn_save_contact.Click
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub btn_delete_contact_Click(sender As Object, e As EventArgs) Handles btn_delete_contact.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles Button13.Click
        Dim passport As New frm_hr_language_master
        passport.ShowDialog()
        ' The reload runs whatever the master form returned, so the combo reflects any edits made
        ' there.
        Load_language()
    End Sub
End Class
