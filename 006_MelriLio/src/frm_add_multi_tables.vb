''' <summary>
''' Fills a combo box with the names of all bitmaps in the tables_res resources when the form loads;
''' its two buttons close the form as Cancel or OK.
''' </summary>
Public Class frm_add_multi_tables
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Setting DialogResult closes a form shown with ShowDialog and reports this value to the
        ' caller.
        DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub frm_add_multi_tables_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim rm As System.Resources.ResourceManager = New System.Resources.ResourceManager(My.Resources.tables_res.ResourceManager.BaseName, Me.GetType().Assembly)
        ' Invariant culture with tryParents False loads only the neutral resource set, without
        ' culture fallback.
        Dim resourceSet As System.Resources.ResourceSet = rm.GetResourceSet(Globalization.CultureInfo.InvariantCulture, True, False)
        Dim dict = resourceSet.GetEnumerator
        While dict.MoveNext
            If TypeOf (dict.Value) Is Bitmap Then                       'Apends any bitmap items in resource object to combobox.
                ' Only the resource name goes into the list, not the image itself.
                MyCombobox1.Items.Add(CStr(dict.Key))
            End If
        End While


    End Sub
End Class
