' Maintains the qualifications master table through a grid and three text boxes. Fill_Grid reloads
' every row of hr_qualifications_master into the grid, both on load and after each save, and hides
' the id column. Double-clicking a row copies its id and both names into the boxes, and clear
' resets them with id 0. Save sends the boxes to a stored procedure. When the id is 0 it then
' reads back an id for that English name, so the next save carries a real id. Both database paths
' use the shared Connect connection.
Imports System
Imports System.Linq
Imports System.Data.Common
Imports System.IO.Ports
Imports System.Windows
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports MelriLio.mymodule

Public Class frmqualifications_master
    Sub Fill_Grid()

        Try

            Dim str As String

            str = "select *  from  hr_qualifications_master"

            Dim cmd As New SqlCommand(str, Connect)


            Dim da As New SqlDataAdapter
            da.SelectCommand = cmd
            Dim ds As New DataSet
            ' Fill names the table hr_qualifications_master, and the DataMember set below must
            ' match that name exactly for the grid to bind.
            da.Fill(ds, "hr_qualifications_master")

            DataGridView1.DataSource = ds
            DataGridView1.DataMember = "hr_qualifications_master"

            ' Looking up a column by name throws if the query returns no such column; the catch
            ' below shows that error.
            DataGridView1.Columns("qualifications_id").Visible = False

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)

        End Try
    End Sub
    Function check_ar_name(ar_name As String) As Boolean

    End Function
    Function check_en_name(en_name As String) As Boolean

    End Function
    Public Function Valid() As Boolean

    End Function
    Private Sub frmqualifications_master_Load(sender As Object, e As EventArgs) Handles Me.Load
        Fill_Grid()
        ' The id box is disabled: it changes only here, on clear, on double-click and on a new save.
        txtQualification_id.Text = 0
        txtQualification_name.Text = ""
        txtQualification_ar_name.Text = ""

    End Sub

    Private Sub DataGridView1_DoubleClick(sender As Object, e As EventArgs) Handles DataGridView1.DoubleClick
        Try
            ' Nothing happens unless a row is selected; only the first selected row is copied.
            If (DataGridView1.SelectedRows.Count > 0) Then

                txtQualification_id.Text = DataGridView1.SelectedRows(0).Cells("qualifications_id").Value
                txtQualification_name.Text = DataGridView1.SelectedRows(0).Cells("qualifications_en_name").Value
                txtQualification_ar_name.Text = DataGridView1.SelectedRows(0).Cells("qualifications_ar_name").Value
            End If
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)

        End Try

    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub btn_clear_record_Click(sender As Object, e As EventArgs) Handles btn_clear_record.Click
        txtQualification_id.Text = 0
        txtQualification_name.Text = ""
        txtQualification_ar_name.Text = ""

    End Sub

    Private Sub btn_update_record_Click(sender As Object, e As EventArgs) Handles btn_update_record.Click

        If (MsgBox("are you sure saving", MsgBoxStyle.YesNo, MessageBoxIcon.None) = DialogResult.Yes) Then

            Try

                Dim str As String
                str = "update_hr_qualifications_master"
                Dim cmm As New SqlCommand(str, Connect)


                cmm.CommandType = CommandType.StoredProcedure

                ' The id goes to the procedure as the box text; 0 marks a record that was neither
                ' loaded from the grid nor saved before.
                cmm.Parameters.AddWithValue("@qualifications_id", txtQualification_id.Text)
                cmm.Parameters.AddWithValue("@qualifications_en_name", txtQualification_name.Text)
                cmm.Parameters.AddWithValue("@qualifications_ar_name", txtQualification_ar_name.Text)

                cmm.ExecuteNonQuery()
                ' The lookup is by English name, so if several rows share that name, the largest
                ' id among them is put in the box.
                If txtQualification_id.Text = "0" Then
                    cmm = New SqlCommand("select max(qualifications_id) from hr_qualifications_master where qualifications_en_name=@qualifications_en_name", Connect)
                    cmm.Parameters.AddWithValue("@qualifications_en_name", txtQualification_name.Text)
                    txtQualification_id.Text = IsNull(cmm.ExecuteScalar(), 0)
                End If

                ' The grid is reloaded so it shows what was just saved.
                Fill_Grid()
                MsgBox("successfully action", MsgBoxStyle.OkOnly, MessageBoxIcon.None)
            Catch ex As Exception
                MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)

            End Try
        End If
    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub btn_delete_record_Click(sender As Object, e As EventArgs) Handles btn_delete_record.Click

    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub
End Class
