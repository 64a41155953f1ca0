' Lets the user get one image by scanning it, capturing it from a WIA video device, or opening a
' file, shows it as the background of PictureBox1, and can preview or print it before ending with
' OK. On load, fill_device lists the WIA devices found and enables the matching capture buttons,
' and populate_drive builds a folder tree. Selecting a tree node puts its Tag path into path1, the
' folder that both capture buttons save into. After a capture, path2 and PictureBox1.Tag hold the
' saved file's path. Print preview and printing share _PrintDocument, whose event handlers read
' PictureBox1.BackgroundImage.
Imports System.IO
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Drawing.Imaging
Imports System.Windows.Forms
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices
Public Class frmgetimage
    ''' <summary>
    ''' Declared WithEvents so the QueryPageSettings and PrintPage handlers below run for both the
    ''' preview and the real print.
    ''' </summary>
    Private WithEvents _PrintDocument As New System.Drawing.Printing.PrintDocument
    Private _PrintDialog As New System.Windows.Forms.PrintDialog
    Private _PrintPreviewDialog As New System.Windows.Forms.PrintPreviewDialog
    Private _PageSetupDialog As New System.Windows.Forms.PageSetupDialog

    ''' <summary>
    ''' Takes fill_device's loop index: 1 (scanner) enables Btn_scan and 2 (video) enables btn_Wcam,
    ''' while 0 (camera) enables no button.
    ''' </summary>
    Private Sub activate_btn(ByVal x As Integer)
        If x = 1 Then Btn_scan.Enabled = True
        If x = 2 Then btn_Wcam.Enabled = True
    End Sub
    Private Sub fill_device()
        Try
            ' The loop index i is both the WIA device type asked for and the image index of the
            ' list item, so each item's icon shows its type. A failure for one type is swallowed
            ' by the inner Catch, so the remaining types are still tried.
            Dim dialog As Object = CreateObject("WIA.CommonDialog")
            Dim device As WIA.Device

            lv.Items.Clear()
            For i As Integer = 0 To 2
                Try
                    If i = 0 Then device = dialog.ShowSelectDevice(WIA.WiaDeviceType.CameraDeviceType, False, True)
                    If i = 1 Then device = dialog.ShowSelectDevice(WIA.WiaDeviceType.ScannerDeviceType, False, True)
                    If i = 2 Then device = dialog.ShowSelectDevice(WIA.WiaDeviceType.VideoDeviceType, False, True)
                    If Not device Is Nothing Then
                        For Each obj As Object In device.Properties
                            Dim properti As WIA.Property = obj
                            Select Case properti.Name
                                Case "Description"
                                    ' Each device adds one item: the value of its "Description"
                                    ' property.
                                    lv.Items.Add(properti.Value.ToString, i)
                            End Select
                        Next
                        activate_btn(i)
                    End If
                Catch ex As Exception

                End Try
            Next
            If lv.Items.Count = 0 Then
                MsgBox("No WIA Device Found")
            End If
        Catch ex As Exception
            MsgBox(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Devices are listed first, then the drive tree is built; building the tree also sets path1
    ''' through the node selection.
    ''' </summary>
    Private Sub frmgetimage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        fill_device()
        Call populate_drive()
    End Sub

    Private Sub populate_drive()

        Dim fso As New Scripting.FileSystemObject

        trv.BeginUpdate()
        Dim Nu As TreeNode
        For Each Drive As Scripting.Drive In fso.Drives
            trv.SelectedNode = Nothing
            ' Drive.Path has no trailing backslash. The added "\" makes the Tag a root directory,
            ' and file names are joined to it when saving.
            Nu = trv.Nodes.Add(Drive.Path & "\")
            Nu.Tag = Drive.Path & "\"

            Select Case Drive.DriveType
                Case Scripting.DriveTypeConst.Removable
                    Nu.ImageIndex = 0
                    Nu.SelectedImageIndex = 0
                Case Scripting.DriveTypeConst.Fixed
                    Nu.ImageIndex = 1
                    Nu.SelectedImageIndex = 1
                Case Scripting.DriveTypeConst.CDRom
                    Nu.ImageIndex = 2
                    Nu.SelectedImageIndex = 2
            End Select
            ' Only ready drives get their first level of folders, so a drive that is not ready
            ' shows no children.
            If Drive.IsReady Then AddSubDirs(Nu)
        Next
        ' Selecting a node raises AfterSelect, which fills path1: the second drive, or the only one.
        trv.SelectedNode = trv.Nodes(Math.Min(1, trv.Nodes.Count - 1))

        trv.EndUpdate()

    End Sub

    ''' <summary>
    ''' Replaces the node's children with one child per subfolder of the path in Node.Tag, each
    ''' tagged with its full path. If listing fails, for example when access is denied,
    ''' GetDirectories throws before the loop runs, and the node is left with no children.
    ''' </summary>
    Private Sub AddSubDirs(ByRef Node As TreeNode)

        Dim di As New IO.DirectoryInfo(Node.Tag)
        Dim diSub As IO.DirectoryInfo
        Dim Nu As TreeNode

        ' Clearing first keeps a node that is loaded again from getting duplicate children.
        Node.Nodes.Clear()

        Try

            For Each diSub In di.GetDirectories
                Nu = Node.Nodes.Add(diSub.Name)
                Nu.Tag = diSub.FullName
                ' Folders use images 3 and 4, after the drive images 0 to 2, and show a different
                ' icon when selected.
                Nu.ImageIndex = 3
                Nu.SelectedImageIndex = 4
            Next

        Catch ex As Exception
        End Try

    End Sub

    Private Sub trv_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trv.AfterSelect
        path1.Text = e.Node.Tag.ToString
    End Sub

    ''' <summary>
    ''' Loads one level ahead: expanding a node fills in the children of each of its children. Each
    ''' visible child can then show an expand mark only when it has subfolders. Expanding again
    ''' reloads them, so folder changes are picked up.
    ''' </summary>
    Private Sub trv_BeforeExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles trv.BeforeExpand

        trv.BeginUpdate()

        Dim Node As TreeNode
        For Each Node In e.Node.Nodes
            AddSubDirs(Node)
        Next

        trv.EndUpdate()

    End Sub

    Private Sub trv_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles trv.Click

    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Dim open As New OpenFileDialog
        Dim filter As String = ""
        Dim filePath As String = ""
        ' Entries come in description|pattern pairs; the first pair combines all four extensions.
        filter = "All Image Files |*.jpg; *.bmp; *.gif; *.png|"

        filter = filter & "*.jpg: JPEG Image |*.jpg|"
        filter = filter & "*.bmp: Windows Bitmap |*.bmp|"
        filter = filter & "*.gif: CompuServe GIF |*.gif|"
        filter = filter & "*.png: Portable Network Graphics |*.png"

        With open
            .Filter = filter
            .Multiselect = False
            If .ShowDialog(Me) = Windows.Forms.DialogResult.Cancel Then Exit Sub
            filePath = .FileName
            If Len(filePath) = 0 Then Exit Sub
            path2.Text = .FileName
        End With
        With PictureBox1
            ' Image.FromFile keeps the file open for as long as the image exists. An empty Tag
            ' marks an image that was opened from disk rather than captured here.
            .BackgroundImage = System.Drawing.Image.FromFile(filePath)
            .Tag = ""
        End With
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click

    End Sub

    Private Sub NewToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripButton.Click
        ' Zoom scales the image but keeps its aspect ratio; Stretch below fills the box; Center
        ' does not scale.
        PictureBox1.BackgroundImageLayout = ImageLayout.Zoom
    End Sub

    Private Sub OpenToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripButton.Click
        PictureBox1.BackgroundImageLayout = ImageLayout.Stretch
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        PictureBox1.BackgroundImageLayout = ImageLayout.Center
    End Sub

    Private Sub Btn_scan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_scan.Click
        Dim prf As String = "Image"
        ' Each name is "Image" plus a time stamp in path1's folder. The device's own file gets a
        ' separate "_scan" name and is later converted into the .jpg file.
        Dim path As String = IO.Path.Combine(path1.Text, prf & Format(Now, "ddmmyyyyhhmmss") & ".jpg")
        ' The intermediate file's name differs from the JPEG's, so a scanner that gives JPEG does
        ' not have its file re-saved onto itself and then deleted.
        Dim path_Archeive As String = IO.Path.Combine(path1.Text, prf & Format(Now, "ddmmyyyyhhmmss") & "_scan")

        Try
            If (MsgBox("Your File Will be Saved at " & path1.Text, MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel) Then Exit Sub
            Dim com_dialog As New WIA.CommonDialog
            Dim image_file As New WIA.ImageFile
            Dim original As String = "."
            ' The last three arguments ask WIA to let the user pick a device, to show its own UI,
            ' and to raise an error on cancel. A cancel or any other error is caught silently, and
            ' nothing is shown.
            image_file = com_dialog.ShowAcquireImage(WIA.WiaDeviceType.ScannerDeviceType, WIA.WiaImageIntent.ColorIntent, WIA.WiaImageBias.MaximizeQuality, "{00000000-0000-0000-0000-000000000000}", True, True, True)
            original = image_file.FileExtension
            ' WIA's extension has no dot, so one is added between the name and the extension.
            path_Archeive = path_Archeive & "." & original
            image_file.SaveFile(path_Archeive)
            ' The image is saved again as JPEG and disposed at once, since FromFile holds the
            ' intermediate file open and the DeleteFile call below would fail while it is held.
            Dim ImageSouce As Image = Image.FromFile(path_Archeive)
            ImageSouce.Save(path, System.Drawing.Imaging.ImageFormat.Jpeg)
            ImageSouce.Dispose()
            ' Lets the form process pending messages before the new image is loaded.
            Application.DoEvents()
            With PictureBox1
                .BackgroundImage = System.Drawing.Image.FromFile(path)
                .Tag = path
            End With
            path2.Text = path
            ' The device's own file is deleted only after the JPEG is shown; an earlier error
            ' leaves it on disk.
            My.Computer.FileSystem.DeleteFile(path_Archeive)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Unlike the scanner path, this keeps the device's own file format with no JPEG conversion and
    ''' nothing to delete, and it shows any error in a message box.
    ''' </summary>
    Private Sub btn_Wcam_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Wcam.Click
        Dim prf As String = "Image"
        Dim path_Archeive As String = IO.Path.Combine(path1.Text, prf & Format(Now, "ddmmyyyyhhmmss"))
        Try
            If (MsgBox("Your File Will be Saved at " & path1.Text, MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel) Then Exit Sub
            Dim com_dialog As New WIA.CommonDialog
            Dim image_file As New WIA.ImageFile
            Dim original As String = "."
            image_file = com_dialog.ShowAcquireImage(WIA.WiaDeviceType.VideoDeviceType, WIA.WiaImageIntent.ColorIntent, WIA.WiaImageBias.MaximizeQuality, "{00000000-0000-0000-0000-000000000000}", True, True, True)
            original = image_file.FileExtension
            path_Archeive = path_Archeive & "." & original
            image_file.SaveFile(path_Archeive)
            Application.DoEvents()
            With PictureBox1
                .BackgroundImage = System.Drawing.Image.FromFile(path_Archeive)
                .Tag = path_Archeive
            End With
            path2.Text = path_Archeive
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub

    Private Sub HelpToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpToolStripButton.Click

    End Sub

    Private Sub PrintToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripButton.Click
        With _PrintPreviewDialog
            .Document = _PrintDocument
            .ShowDialog(Me)
        End With
    End Sub

    ''' <summary>
    ''' Raised before each page: a wide image turns the page it prints on to landscape.
    ''' </summary>
    Private Sub _PrintDocument_QueryPageSettings(ByVal sender As Object, ByVal e As System.Drawing.Printing.QueryPageSettingsEventArgs) Handles _PrintDocument.QueryPageSettings
        ' With no image loaded, reading .Width raises an error that is skipped, so the page keeps
        ' its default orientation.
        On Error Resume Next
        With PictureBox1.BackgroundImage
            If .Width > .Height Then
                e.PageSettings.Landscape = True
            End If
        End With
    End Sub

    Private Sub _PrintDocument_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles _PrintDocument.PrintPage
        On Error Resume Next
        ' The printer settings held by _PageSetupDialog are copied onto each page.
        e.PageSettings.PrinterSettings = _PageSetupDialog.PrinterSettings
        ' The image is stretched to the page's visible clip bounds, so its aspect ratio is kept
        ' only when it matches the page's.
        e.Graphics.DrawImage(PictureBox1.BackgroundImage, e.Graphics.VisibleClipBounds)
        ' The whole image fits on one page, so printing always stops after it.
        e.HasMorePages = False
    End Sub

    ''' <summary>
    ''' The same _PrintDocument is printed after the printer dialog returns OK; errors raised while
    ''' printing appear as a message.
    ''' </summary>
    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        With _PrintDialog
            .Document = _PrintDocument

            Try
                If (.ShowDialog(Me) = Windows.Forms.DialogResult.OK) Then
                    _PrintDocument.Print()
                End If
            Catch ex As Exception
                MsgBox("Error: " & ex.Message)
            End Try

        End With
    End Sub


    Private Sub ToolStripButton4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        ' The form is only given an OK result once an image is loaded, which closes it when it was
        ' shown with ShowDialog.
        If IsNothing(PictureBox1.BackgroundImage) = False Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

End Class
