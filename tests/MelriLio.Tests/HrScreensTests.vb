' Back office, HR: each screen opened as frm_backoffice opens a page (by its
' sys_pages.form_name, from the POS assembly) or by the caller that opens it in code, behind the
' licence check (PosBehindLicence); filled and its buttons pressed as a user would; then what the
' database holds and what the screen said.

Public Class HrScreensTests
    Implements IDisposable

    Private ReadOnly Pos As New PosBehindLicence
    ''' <summary>The texts of the program's own message boxes (frmmessage), in order.</summary>
    Private ReadOnly Said As New List(Of String)
    ''' <summary>The button a message box is answered with: "no" when the text holds NoTo, else yes or ok.</summary>
    Private NoTo As String = Nothing
    ''' <summary>
    ''' This is a Windows Forms timer. Its Tick runs on the UI thread whenever messages are pumped,
    ''' so a box the program raises during a click is answered before the test reads Said.
    ''' </summary>
    Private ReadOnly Boxes As New Timer With {.Interval = 100}

    ''' <summary>
    ''' The handler is attached once here and runs for the whole test; Dispose stops it.
    ''' </summary>
    Public Sub New()
        AddHandler Boxes.Tick, Sub()
                                   ' ToList takes a copy first, because pressing a button can
                                   ' close a box and change Application.OpenForms while it is
                                   ' being walked.
                                   For Each f In Application.OpenForms.OfType(Of MelriLio.frmmessage)().Where(Function(x) x.Visible).ToList()
                                       Said.Add(f.LinkLabel1.Text)
                                       ' With NoTo left Nothing, a box that shows yes is answered
                                       ' yes, as the discount reset and the remove are; a box
                                       ' without yes gets ok.
                                       Dim b = If(NoTo IsNot Nothing AndAlso f.LinkLabel1.Text.Contains(NoTo), f.no, If(f.yes.Visible, f.yes, f.ok))
                                       b.PerformClick()
                                   Next
                               End Sub
        ' The timer starts before any test body runs, so boxes raised while a screen loads are
        ' answered too.
        Boxes.Start()
    End Sub

    ''' <summary>The page's form, created by its sys_pages.form_name as frm_backoffice creates it, and shown.</summary>
    Private Function Open(Of T As Form)(page_id As Integer) As T
        ' The page must be a child of page 5. Rows(0) throws when page_id is not there, which
        ' fails the test before any form is built. Example: page 400 gives the employee card's
        ' form_name.
        Dim name = Pos.Query("SELECT form_name FROM sys_pages WHERE page_id = @p0 AND parent_page_id = 5", page_id).Rows(0)(0)
        ' The form is built by "MelriLio." plus form_name from the assembly holding frmsplash,
        ' with its parameterless constructor. CreateInstance gives Nothing for an unknown name,
        ' and Show then fails. DirectCast fails if form_name names a type other than T.
        Dim f = DirectCast(GetType(MelriLio.frmsplash).Assembly.CreateInstance("MelriLio." & CStr(name)), T)
        f.Show()
        ' DoEvents lets the messages queued by Show, such as Shown, be processed before the test
        ' fills the screen.
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>A new employee saved from the employee card (page 400); gives its id.</summary>
    Private Function SaveEmployee(f As MelriLio.frmemployee, name As String) As Integer
        ' Clearing first puts the card on a new record, so the save inserts a row instead of
        ' updating whatever the card had loaded.
        f.btn_clear_record.PerformClick()
        ' Only the two names are filled. A missing short name is refused, as a test below shows.
        f.txt_short_name.Text = name
        f.txt_full_name.Text = name & " Ahmed"
        f.btn_update_record.PerformClick()
        ' After the save the card shows the new employee's id in txtempid; CInt fails if that box
        ' stays empty.
        Return CInt(f.txtempid.Text)
    End Function

    <Fact>
    Public Sub Employee_is_saved_with_personal_data_and_the_pos_login_and_privilege()
        Dim f = Open(Of MelriLio.frmemployee)(400)
        f.btn_clear_record.PerformClick()
        f.txt_short_name.Text = "Sara"
        f.txt_full_name.Text = "Sara Ahmed"
        ' Gender and social state are ids of their lookup rows; they come back as 2 and 1.
        f.cmbgender.SelectedValue = 2
        f.cmbsocialstate.SelectedValue = 1
        f.txtpassport.Text = "P-123"
        f.txtbasicsalary.Text = "450"
        f.txt_login_id.Text = "sara"
        f.txt_login_pass.Text = "5678"
        f.cmb_privilage_type.SelectedValue = 1
        ' One press saves both the employee row and the login row.
        f.btn_update_record.PerformClick()

        Assert.Contains("Updated successfully", Said)
        Dim id = CInt(f.txtempid.Text)
        ' The database holds one employee, id 1, whom the discount test lists as Administrator, so
        ' the first employee saved here gets id 2.
        Assert.Equal(2, id)
        Dim e = Pos.Query("SELECT emp_name, emp_full_name, emp_gender_id, emp_social_state_id, emp_passport_no, basic_salary, att_code, active FROM hr_employee_master WHERE emp_id = @p0", id).Rows(0)
        ' Columns are compared as text. basic_salary reads "450.000" with three decimals and
        ' active reads "True". att_code reads "1", though the test never typed it.
        Assert.Equal({"Sara", "Sara Ahmed", "2", "1", "P-123", "450.000", "1", "True"}, e.ItemArray.Select(Function(v) v.ToString()).ToArray())
        ' The login sits in its own table keyed by emp_id, and the password is stored as typed.
        Dim l = Pos.Query("SELECT login_id, password, sys_privilage_type_id FROM hr_emp_login_data WHERE emp_id = @p0", id).Rows(0)
        Assert.Equal({"sara", "5678", "1"}, l.ItemArray.Select(Function(v) v.ToString()).ToArray())
        ' The card is read back from the database after the save.
        Assert.Equal("sara", f.txt_login_id.Text)
        f.Close()
        ' The POS takes the new login: the main screen's change of user with Sara's password.
        WhenOpen(Function(x) TypeOf x Is MelriLio.frm_privilage_login,
                 Sub(x)
                     Dim dlg = DirectCast(x, MelriLio.frm_privilage_login)
                     dlg.txt_pass.Text = "5678"
                     ' The dialog is given only the password, so the user is found by the password
                     ' alone.
                     dlg.MyKeys1.btn_ok.PerformClick()
                 End Sub)
        ' Button3 on the main screen starts the change of user, which opens the dialog answered
        ' above.
        Pos.Main.Button3.PerformClick()
        ' The module-wide login_emp_id now holds the new employee's id.
        Assert.Equal(id, MelriLio.mymodule.login_emp_id)
        Assert.Equal("Sara", Pos.Main.lbl_emp_name.Text)
    End Sub

    <Fact>
    Public Sub Employee_contacts_languages_and_qualifications_are_added_through_their_dialogs()
        Dim f = Open(Of MelriLio.frmemployee)(400)
        ' SaveEmployee leaves the card on the new employee, so everything added below belongs to
        ' it.
        Dim id = SaveEmployee(f, "Omar")
        ' A contact type added from the card's own button, then a contact of that type.
        WhenOpen(Function(x) TypeOf x Is MelriLio.frm_hr_contact_type_master,
                 Sub(x)
                     Dim m = DirectCast(x, MelriLio.frm_hr_contact_type_master)
                     m.txt_type_name.Text = "Mobile"
                     m.btn_update_record.PerformClick()
                     m.Close()
                 End Sub)
        f.TabControl1.SelectedTab = f.othercontacts
        ' Button12 opens the contact type screen. The type added there is the only one, so index 0
        ' selects it once the card has reloaded its list.
        f.Button12.PerformClick()
        f.cmbcontacttype.SelectedIndex = 0
        f.txtcontactdetails.Text = "+973 3300 1122"
        ' The contact is saved at once by its own button, without the card's main save.
        f.btn_save_contact.PerformClick()
        ' A language with its three levels.
        WhenOpen(Function(x) TypeOf x Is MelriLio.frm_employee_language,
                 Sub(x)
                     Dim d = DirectCast(x, MelriLio.frm_employee_language)
                     ' Language id 2 leads the "2 3 2 4" checked below.
                     d.cmblanguage.SelectedValue = 2
                     ' The levels are stored as read, write and conversation, and they come back
                     ' as 3, 2 and 4.
                     d.vl_read.Value = 3 : d.vl_write.Value = 2 : d.vl_conv.Value = 4
                     d.btn_save_contact.PerformClick()
                 End Sub)
        f.TabControl1.SelectedTab = f.languagelist
        ' Button7 on the languages tab opens the dialog answered above.
        f.Button7.PerformClick()
        ' A qualification, its name added through the dialog's own master screen (after another).
        Pos.Query("INSERT INTO hr_qualifications_master (qualifications_en_name, qualifications_ar_name) VALUES (N'Bachelor', N'Bachelor')")
        ' The handlers nest. The one for the master screen is set inside the dialog's handler,
        ' just before Button13, so it waits only for the screen opened from the dialog.
        WhenOpen(Function(x) TypeOf x Is MelriLio.frm_emp_qualification,
                 Sub(x)
                     Dim d = DirectCast(x, MelriLio.frm_emp_qualification)
                     WhenOpen(Function(y) TypeOf y Is MelriLio.frmqualifications_master,
                              Sub(y)
                                  Dim q = DirectCast(y, MelriLio.frmqualifications_master)
                                  q.txtQualification_name.Text = "Diploma"
                                  q.txtQualification_ar_name.Text = "Diploma"
                                  q.btn_update_record.PerformClick()
                                  q.Close()
                              End Sub)
                     d.Button13.PerformClick()
                     ' Bachelor was inserted first with id 1, so Diploma gets id 2. Selecting 2
                     ' also needs the dialog's combo to reload after the master screen closes.
                     d.cmbQualification.SelectedValue = 2
                     d.txtqualname.Text = "City College"
                     d.txtqualdegree.Text = "Good"
                     d.btn_save_contact.PerformClick()
                 End Sub)
        f.TabControl1.SelectedTab = f.Qualifications
        ' Button4 on the qualifications tab adds a new qualification.
        f.Button4.PerformClick()
        ' Edited: the dialog opens on the row's qualification, and only the degree changes.
        Dim kept As Object = Nothing
        WhenOpen(Function(x) TypeOf x Is MelriLio.frm_emp_qualification,
                 Sub(x)
                     Dim d = DirectCast(x, MelriLio.frm_emp_qualification)
                     ' This value is read before anything changes, so it shows what the dialog
                     ' opened with.
                     kept = d.cmbQualification.SelectedValue
                     d.txtqualdegree.Text = "Very good"
                     d.btn_save_contact.PerformClick()
                 End Sub)
        ' Button5 edits the current qualification row, which is the only one.
        f.Button5.PerformClick()
        ' kept is set only inside the handler, so it holds 2 only if the edit dialog opened during
        ' the click.
        Assert.Equal(2, CInt(kept))

        ' The join checks the type by its name, which shows the contact points at the type just
        ' added.
        Assert.Equal("Mobile|+973 3300 1122", Pos.Query("SELECT t.contact_type_en_name + '|' + c.emp_contact_details FROM hr_emp_contacts c JOIN hr_contact_type_master t ON t.contact_type_id = c.emp_contact_type_id WHERE c.emp_id = @p0", id).Rows(0)(0))
        Assert.Equal("2 3 2 4", Pos.Query("SELECT CONVERT(nvarchar(5), language_master_id) + ' ' + CONVERT(nvarchar(5), lread) + ' ' + CONVERT(nvarchar(5), lwrite) + ' ' + CONVERT(nvarchar(5), lconversation) FROM hr_emp_languages WHERE emp_id = @p0", id).Rows(0)(0))
        ' Degree "Very good" means the edit updated the existing row.
        Assert.Equal("Diploma|City College|Very good", Pos.Query("SELECT m.qualifications_en_name + '|' + q.CollegeSchool_name + '|' + q.success_degree FROM hr_emp_qualifications q JOIN hr_qualifications_master m ON m.qualifications_id = q.qualifications_id WHERE q.emp_id = @p0", id).Rows(0)(0))
        ' The grids of the card show what was saved.
        Assert.Equal(1, f.dgempcontacts.Rows.Count)
        ' Each grid shows one row, so the qualification edit did not add a second line.
        Assert.Equal(1, f.dglanguage.Rows.Count)
        Assert.Equal(1, f.dgqualifications.Rows.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub Employee_photo_and_document_picture_are_stored_as_whole_png_files()
        Dim f = Open(Of MelriLio.frmemployee)(400)
        Dim id = SaveEmployee(f, "Lina")
        ' The card's picture boxes get what the picture dialog (frmgetimage) would return.
        f.pcempphoto.Image = New Drawing.Bitmap(40, 30)
        ' The main save stores the image now in pcempphoto.
        f.btn_update_record.PerformClick()
        f.TabControl1.SelectedTab = f.files
        f.txtfiledescr.Text = "Passport copy"
        f.dtfileexpire.Value = New Date(2030, 1, 31)
        f.picfile.Image = New Drawing.Bitmap(40, 30)
        ' The document is saved by its own button, with its description and expiry date.
        f.btn_save_file.PerformClick()

        ' img comes back as a Byte array; DirectCast fails if nothing was stored.
        Dim photo = DirectCast(Pos.Query("SELECT img FROM hr_employee_photos WHERE emp_id = @p0", id).Rows(0)(0), Byte())
        Dim doc = Pos.Query("SELECT file_descr, expire_date, img FROM hr_emp_documentation WHERE emp_id = @p0", id).Rows(0)
        Assert.Equal("Passport copy", doc(0))
        ' .Date drops any time part the stored value carries.
        Assert.Equal(New Date(2030, 1, 31), CDate(doc(1)).Date)
        ' Each is a whole PNG file: its signature first, its IEND chunk last (no buffer slack after it).
        For Each img In {photo, DirectCast(doc(2), Byte())}
            ' Both arrays get the same two checks. Bytes are widened to Integer to match the
            ' Integer literals they are compared with.
            Assert.Equal({&H89, &H50, &H4E, &H47}, img.Take(4).Select(Function(b) CInt(b)).ToArray())
            ' Length - 8 picks exactly the final eight bytes.
            Assert.Equal({&H49, &H45, &H4E, &H44, &HAE, &H42, &H60, &H82}, img.Skip(img.Length - 8).Select(Function(b) CInt(b)).ToArray())
        Next
        Assert.Equal(1, f.dgfiles.Rows.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub Employee_without_a_short_name_is_refused()
        Dim f = Open(Of MelriLio.frmemployee)(400)
        f.txt_full_name.Text = "No Short Name"
        ' Without a short name the save is refused with the box below, and nothing is written.
        f.btn_update_record.PerformClick()
        Assert.Contains("please,enter employee name !", Said)
        ' The search uses the full name, the only value typed.
        Assert.Equal(0, Pos.Query("SELECT COUNT(*) FROM hr_employee_master WHERE emp_full_name = @p0", "No Short Name").Rows(0)(0))
        f.Close()
    End Sub

    <Fact>
    Public Sub Blood_group_is_saved_and_religion_is_added_from_the_employee_card()
        Dim b = Open(Of MelriLio.frm_hr_blood_master)(401)
        b.txt_type_name.Text = "O+"
        b.txt_other_name.Text = "O+"
        b.btn_update_record.PerformClick()
        ' This is the blood screen's text for a new row.
        Assert.Contains("Successfully inserted record", Said)
        ' The grid is refilled after the insert.
        Assert.Equal(1, b.DataGridView1.Rows.Count)
        b.Close()
        Dim f = Open(Of MelriLio.frmemployee)(400)
        WhenOpen(Function(x) TypeOf x Is MelriLio.frmreligion_master,
                 Sub(x)
                     Dim r = DirectCast(x, MelriLio.frmreligion_master)
                     r.txtreligion_name.Text = "Islam"
                     r.txtreligion_ar_name.Text = "Islam"
                     r.btn_update_record.PerformClick()
                     r.Close()
                 End Sub)
        ' Button20 on the card opens the religion screen answered above.
        f.Button20.PerformClick()
        ' Only one group and one religion exist, so neither screen wrote a second row.
        Assert.Equal({"O+"}, Pos.Query("SELECT blood_en_name FROM hr_blood_master").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray())
        Assert.Equal({"Islam"}, Pos.Query("SELECT religion_en_name FROM hr_religion_master").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray())
        ' The card's religion list is reloaded after the dialog closes.
        Assert.Equal(1, f.cmbreligion.Items.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub Religion_and_specialist_saved_twice_are_stored_once()
        Dim f = Open(Of MelriLio.frmemployee)(400)
        ' An employee is saved first, so the card and its qualifications tab have a record to work
        ' on.
        SaveEmployee(f, "Omar")
        ' Save pressed again on the religion just added; the same specialist typed and saved again.
        WhenOpen(Function(x) TypeOf x Is MelriLio.frmreligion_master,
                 Sub(x)
                     Dim r = DirectCast(x, MelriLio.frmreligion_master)
                     r.txtreligion_name.Text = "Islam"
                     r.btn_update_record.PerformClick()
                     ' The second press acts on the row the first one saved, so the count below
                     ' stays at one.
                     r.btn_update_record.PerformClick()
                     r.Close()
                 End Sub)
        f.Button20.PerformClick()
        WhenOpen(Function(x) TypeOf x Is MelriLio.frm_emp_qualification,
                 Sub(x)
                     WhenOpen(Function(y) TypeOf y Is MelriLio.frmspecialist_master,
                              Sub(y)
                                  Dim s = DirectCast(y, MelriLio.frmspecialist_master)
                                  ' The name is typed again before each press; ToolStripButton2 is
                                  ' this screen's save.
                                  For i = 1 To 2
                                      s.txtspecialist_name.Text = "Surgery"
                                      s.ToolStripButton2.PerformClick()
                                  Next
                                  s.Close()
                              End Sub)
                     ' Button14 opens the specialist screen. After it closes, the qualification
                     ' dialog is closed without saving.
                     DirectCast(x, MelriLio.frm_emp_qualification).Button14.PerformClick()
                     x.Close()
                 End Sub)
        f.TabControl1.SelectedTab = f.Qualifications
        ' Button4 opens the qualification dialog answered above.
        f.Button4.PerformClick()
        Assert.Equal(1, Pos.Query("SELECT COUNT(*) FROM hr_religion_master").Rows(0)(0))
        Assert.Equal(1, Pos.Query("SELECT COUNT(*) FROM hr_specialist_master").Rows(0)(0))
        f.Close()
    End Sub

    <Fact>
    Public Sub Blood_group_of_a_used_or_duplicate_name_is_neither_saved_twice_nor_deleted()
        ' Blood group A+, id 1, is given to employee 1, so its name is taken and the group is in
        ' use.
        Pos.Query("INSERT INTO hr_blood_master (blood_en_name, blood_ar_name) VALUES (N'A+', N'A+'); UPDATE hr_employee_master SET blood_master_id = 1 WHERE emp_id = 1")
        Dim b = Open(Of MelriLio.frm_hr_blood_master)(401)
        ' Clearing makes the typed A+ count as a new row, not an edit of row 1.
        b.btn_clear_record.PerformClick()
        b.txt_type_name.Text = "A+"
        b.txt_other_name.Text = "A+ (other)"
        ' The English name matches the existing row, so the save is refused whatever the other
        ' name holds.
        b.btn_update_record.PerformClick()
        Assert.Contains("This name A+ is already exist.", Said)
        ' The used group: its delete is refused with OK only, and the form's names are not saved over it.
        b.blood_id = 1
        ' blood_id is set as picking row 1 would set it. The delete is refused because employee 1
        ' uses the group.
        b.btn_delete_record.PerformClick()
        Assert.Contains("This blood is already used you can not delete it !", Said)
        Assert.Equal(1, Pos.Query("SELECT COUNT(*) FROM hr_blood_master").Rows(0)(0))
        ' The names are as inserted, so "A+ (other)" never reached row 1.
        Assert.Equal("A+|A+", Pos.Query("SELECT blood_en_name + '|' + blood_ar_name FROM hr_blood_master").Rows(0)(0))
        b.Close()
    End Sub

    <Fact>
    Public Sub Staff_discounts_list_every_employee_and_keep_what_is_typed_in_the_grid()
        Dim f = Open(Of MelriLio.frm_hr_employee_discount)(402)
        ' Button3 lists every employee; with only the seeded one, the grid has one row.
        f.Button3.PerformClick()
        Assert.Equal(1, f.DataGridView1.Rows.Count)
        Dim g = f.DataGridView1
        ' The edit goes through the grid's editing control, as typing does, so the grid's
        ' end-of-edit handling runs.
        g.CurrentCell = g.Rows(0).Cells("disc_per")
        g.BeginEdit(True)
        g.EditingControl.Text = "15"
        ' EndEdit commits the cell. The row is in the database below without any save button being
        ' pressed.
        g.EndEdit()
        Dim d = Pos.Query("SELECT emp_id, disc_amt, disc_per, max_amt FROM hr_employee_pos_discount").Rows(0)
        ' Only disc_per was typed; the amount and the maximum are stored as zero.
        Assert.Equal({"1", "0.000", "15.000", "0.000"}, d.ItemArray.Select(Function(v) v.ToString()).ToArray())
        ' The same employee picked again from the finder: asked, then set back to no discount.
        WhenOpen(Function(x) TypeOf x Is MelriLio.pop_find,
                 Sub(x)
                     Dim p = DirectCast(x, MelriLio.pop_find)
                     ' The finder's one row is the seeded employee, who is already on the discount
                     ' list.
                     p.DataGridView1.CurrentCell = p.DataGridView1.Rows(0).Cells("emp_id")
                     ' Under Mono this dialog's Select reports CanSelect False, so PerformClick does nothing.
                     GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(p.btn_select, {EventArgs.Empty})
                 End Sub)
        ' Button1 opens the finder. Picking an employee already listed asks before resetting, and
        ' the box is answered yes.
        f.Button1.PerformClick()
        Assert.Contains("This employee name 'Administrator' already added before ,are you sure you want to update his discount to 0 value ?", Said)
        Assert.Equal(0D, CDec(Pos.Query("SELECT disc_per FROM hr_employee_pos_discount WHERE emp_id = 1").Rows(0)(0)))
        ' Removed again: the row selected, Remove, Yes.
        g.Rows(0).Selected = True
        ' Button2 removes the selected row after a box, which is answered yes.
        f.Button2.PerformClick()
        Assert.Equal(0, Pos.Query("SELECT COUNT(*) FROM hr_employee_pos_discount").Rows(0)(0))
        f.Close()
    End Sub

    <Fact>
    Public Sub Company_structure_saves_a_function_under_its_parent_and_refuses_a_minimum_above_the_maximum()
        Dim f = Open(Of MelriLio.hr_admin_structure_company)(403)
        f.txtname.Text = "Kitchen"
        f.txtarabicname.Text = "Kitchen"
        f.txtminimumsalary.Text = "300"
        f.txtmaximum_salary.Text = "500"
        f.txtlevels.Text = "2"
        ' Button3 saves, and the tree is rebuilt with the new function as its first root.
        f.Button3.PerformClick()
        Assert.Equal("Kitchen", f.TreeView1.Nodes(0).Text)
        ' A second function under the first; one whose minimum is above its maximum is refused.
        f.Button4.PerformClick()
        f.txtname.Text = "Chef"
        f.txtarabicname.Text = "Chef"
        ' Parent 1 is Kitchen, the first function saved.
        f.cmbparents.SelectedValue = 1
        f.txtminimumsalary.Text = "900"
        f.txtmaximum_salary.Text = "800"
        ' A minimum of 900 against a maximum of 800 is refused, and nothing is saved.
        f.Button3.PerformClick()
        Assert.Contains("sorry,you can not update function when minimum salary is great than maximum salar !", Said)
        f.txtmaximum_salary.Text = "1200"
        ' With a maximum of 1200 the same form saves.
        f.Button3.PerformClick()
        Dim rows = Pos.Query("SELECT function_name, ISNULL(function_parent_id, 0), minimum_salary, max_salary, company_id, branch_id FROM hr_admin_structure_company ORDER BY function_id").Rows
        ' Kitchen has no parent; NULL and 0 both read as 0 through ISNULL. Company and branch are
        ' 1 though neither was typed, and levels are not checked.
        Assert.Equal({"Kitchen|0|300.000|500.000|1|1", "Chef|1|900.000|1200.000|1|1"}, rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray.Select(Function(v) v.ToString()))).ToArray())
        Assert.Equal("Chef", f.TreeView1.Nodes(0).Nodes(0).Text)
        ' Chef picked in the tree and saved twice keeps Kitchen as its parent.
        f.TreeView1.SelectedNode = f.TreeView1.Nodes(0).Nodes(0)
        ' Picking the node loaded Chef into the form. Two saves in a row must not change its
        ' parent.
        f.Button3.PerformClick()
        f.Button3.PerformClick()
        Assert.Equal(1, CInt(Pos.Query("SELECT function_parent_id FROM hr_admin_structure_company WHERE function_name = N'Chef'").Rows(0)(0)))
        f.Close()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The timer is stopped before the POS is disposed, so no tick runs while the test ends.
        Boxes.Stop()
        Pos.Dispose()
    End Sub
End Class
