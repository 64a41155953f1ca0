' Manages photos stored against section component types. On load, a stored procedure fills the
' type combo box, showing Arabic or English names by Selected_Language and keeping
' section_component_type_id as each item's value. Choosing a type fills the grid with that type's
' photos. Uploading stores a picked image as PNG bytes, and deleting removes the grid's current
' row by photo_id; both then reload the grid for the selected type. Every command runs on the
' shared Connect connection, and errors appear only as message boxes.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Drawing.Imaging

Public Class frm_upload_section_photo
    Public Sub load_sys_section_component_type_master()
        Try
            Dim ds As New DataSet
            Dim sp As String = "load_sys_section_component_type_master"
            Dim cmd2 As New SqlCommand(sp, Connect)
            cmd2.CommandType = CommandType.StoredProcedure

            Dim da As New SqlDataAdapter(cmd2)
            da.Fill(ds, "load_sys_section_component_type_master")
            ' Setting the DataSource can raise SelectedIndexChanged before DisplayMember and
            ' ValueMember below are set.
            cmb_section_component_type.DataSource = ds.Tables("load_sys_section_component_type_master")
            If Selected_Language = "arabic" Then
                cmb_section_component_type.DisplayMember = "section_component_ar_name"
            Else
                cmb_section_component_type.DisplayMember = "section_component_en_name"
            End If

            cmb_section_component_type.ValueMember = "section_component_type_id"
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub
    Public Sub load_sys_section_photo_master(ByVal section_component_type_id As Integer)
        Try
            Dim ds As New DataSet
            Dim sp As String = "load_sys_section_photo_master"
            Dim cmd2 As New SqlCommand(sp, Connect)
            cmd2.CommandType = CommandType.StoredProcedure
            ' The id filters the rows, so the grid shows only one type's photos at a time.
            cmd2.Parameters.Add("@section_component_type_id", section_component_type_id)
            Dim da As New SqlDataAdapter(cmd2)
            da.Fill(ds, "load_sys_section_photo_master")
            DataGridView1.DataSource = ds
            DataGridView1.DataMember = "load_sys_section_photo_master"
            ' Mono's grid makes no column for a byte[] field: the photo column by name.
            If Not DataGridView1.Columns.Contains("photo") Then DataGridView1.Columns.Add(New DataGridViewImageColumn With {.Name = "photo", .DataPropertyName = "photo"})
            ' The id columns stay in the bound data so the delete button can read photo_id from
            ' the current row, but they are hidden from view.
            DataGridView1.Columns("photo_id").Visible = False
            DataGridView1.Columns("section_component_type_id").Visible = False
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub frm_upload_section_photo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
       Call load_sys_section_component_type_master()
    End Sub
    ''' <summary>
    ''' Turns stored bytes into an Image. An empty array gives Nothing, and a failed decode shows a
    ''' message and also returns Nothing. Copying into a second Bitmap lets the result outlive the
    ''' temporary, stream-backed one.
    ''' </summary>
    Function Load_Pic(ByVal b() As Byte) As Image
        Dim x_img As Image
        Try
            If Not IsDBNull(b) Then
                If b.Length > 0 Then

                    Dim ms As New System.IO.MemoryStream(b, True)
                    ms.Write(b, 0, b.Length)
                    Using tmp As New Bitmap(ms)
                        x_img = New Bitmap(tmp)
                    End Using
                Else
                    x_img = Nothing
                End If
            Else
                x_img = Nothing
            End If

        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try

        Return x_img
    End Function
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            Dim openfile As New frmgetimage()
            If openfile.ShowDialog = DialogResult.OK Then
                ' Copies the picked background image so it can be encoded and disposed without
                ' touching the dialog's picture box.
                Dim bm As New Bitmap(openfile.PictureBox1.BackgroundImage)
                ' Convert image to byte-array
                Dim ms As New MemoryStream()
                ' Saving as PNG means the stored bytes are PNG whatever format the source image
                ' had.
                bm.Save(ms, Imaging.ImageFormat.Png)

                ' Call ms.ToArray
                Dim bmBytes As Byte() = ms.ToArray()
                Dim insertstr As String = "update_sys_section_photo_master"
                Dim cmd As New SqlCommand(insertstr, Connect) With {
                    .CommandType = System.Data.CommandType.StoredProcedure
                }

                cmd.Parameters.Add("@photo", bmBytes)
                ' SelectedValue is the type id because ValueMember names that column.
                cmd.Parameters.Add("@section_component_type_id", cmb_section_component_type.SelectedValue)
                cmd.ExecuteNonQuery()
                bm.Dispose()
                ms.Dispose()
                Call load_sys_section_photo_master(cmb_section_component_type.SelectedValue)

            End If
            openfile.Dispose()
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Try
            ' With no current row this throws, so the catch shows the error and nothing is
            ' deleted.
            Dim photo_id As Integer = DataGridView1.CurrentRow.Cells("photo_id").Value
            Dim StrSQL As String = "delete_sys_section_photo_master"
            Dim command As SqlCommand = New SqlCommand(StrSQL, Connect) With {
                .CommandType = CommandType.StoredProcedure
                }
            command.Parameters.Add("@photo_id", photo_id)
            command.ExecuteNonQuery()
            Call load_sys_section_photo_master(cmb_section_component_type.SelectedValue)
        Catch ex As Exception
            MsgBox(ex, MsgBoxStyle.OkOnly, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub cmb_section_component_type_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_section_component_type.SelectedIndexChanged
        ' Errors are ignored here, for example when SelectedValue is not yet an id while the combo
        ' is still being bound, so the grid keeps its previous contents.
        On Error Resume Next
        Call load_sys_section_photo_master(cmb_section_component_type.SelectedValue)
    End Sub
End Class
