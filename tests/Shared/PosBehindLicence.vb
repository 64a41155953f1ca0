' Test helper (linked into tests/MelriLio.Tests): the POS started where a passed licence check would
' have left the splash. The licence stand-in refuses every check, so the real start ends at step 6
' of frmsplash_Load (README, 006); this helper sets up what the steps before the check leave behind
' and then runs the splash's own steps after it:
'  - the SQL Server stand-in and a new database made by the setup wizard's server install (its
'    server and apply pages; company "Acme Foods", admin's password Password), which also saves the
'    REST connection profile that the POS reads;
'  - steps 2-5: the temp folder, conn.load_connection_file, the licence object, the device id, and
'    the terminal's row that the licence registration leaves in sys_pos_master (its device id only;
'    the POS never inserts it);
'  - frmsplash.Start_Pos (steps 7-10) on the program's own splash instance: step 8 opens frm_new_pos,
'    answered as a user would (POS name "Till 1", the first company and branch); Start_Pos again, as
'    the splash does after registering; frm_login answered with the admin's password; then
'    frm_new_main is shown, as the program shows its main form after the splash.
' A message shown on the way (the program's MsgBox, frmmessage, or a MessageBox) is closed and fails
' the start (the exception names it).
'   Using pos As New PosBehindLicence()
'     pos.Main.btn_backoffice.PerformClick()                 ' (through FormDriver.WhenOpen)
'     Assert.Equal(1, pos.Query("SELECT COUNT(*) FROM sys_pos_master WHERE sys_pos_name = @p0", "Till 1").Rows(0)(0))
Imports System.Data.SqlClient
Imports Wizard = Setup_Wizard.code

Public Class PosBehindLicence
  Implements IDisposable

  ''' <summary>The admin's password, given to the setup wizard (login id "admin").</summary>
  Public Const Password As String = "4321"
  Public ReadOnly Property Sql As New SqlStandIn
  Public ReadOnly Property Database As String = "pos_" & Guid.NewGuid().ToString("N").Substring(0, 8)

  ''' <summary>The program's main form (its default instance), shown after the login.</summary>
  Public ReadOnly Property Main As MelriLio.frm_new_main
    Get
      Return MelriLio.My.MyProject.Forms.frm_new_main
    End Get
  End Property

  Public Sub New()
    Dim messages As New List(Of String)
    Dim tm As New Timer With {.Interval = 100, .Enabled = True}
    AddHandler tm.Tick, Sub()
                          For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Visible AndAlso (TypeOf x Is MelriLio.frmmessage OrElse x.GetType().Name = "MessageBoxForm")).ToList()
                            messages.Add(If(TypeOf f Is MelriLio.frmmessage, DirectCast(f, MelriLio.frmmessage).LinkLabel1.Text,
                                            CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f))))
                            f.Close()
                          Next
                        End Sub
    Try
      RemoveTestProfiles()
      Install()
      Dim splash = MelriLio.My.MyProject.Forms.frmsplash
      ' Its Load runs steps 1-6, which end at the licence refusal; here they stand done.
      RemoveHandler splash.Load, AddressOf splash.frmsplash_Load
      IO.Directory.CreateDirectory(MelriLio.mymodule.temp_dir)
      ' With more than one REST profile the POS asks which one (a dialog): here it must be the wizard's alone.
      If New SelreFen.MyRegistery().Get_All_Connections("REST").Count <> 1 Then Throw New InvalidOperationException("Another REST connection profile is saved; remove it first.")
      If Not MelriLio.conn.load_connection_file() Then Throw New InvalidOperationException("No REST connection profile.")
      splash.Green = New syslic.solvilor(MelriLio.conn.selectedConnection, "REST")
      splash.Device_Id = splash.Green.Get_Device_ID()
      Query("INSERT INTO sys_pos_master (sys_pos_id, device_id) VALUES (1, @p0)", splash.Device_Id)
      splash.Show()
      WhenOpen(Function(f) TypeOf f Is MelriLio.frm_new_pos AndAlso Find(Of ComboBox)(f, "cmb_branch_master").Items.Count > 0,
               Sub(f)
                 Find(Of TextBox)(f, "txt_device_name").Text = "Till 1"
                 Find(Of Button)(f, "Button6").PerformClick()
               End Sub)
      If splash.Start_Pos() Then Throw New InvalidOperationException("The new terminal was not asked to register.")
      WhenOpen(Function(f) TypeOf f Is MelriLio.frm_login AndAlso Find(Of Label)(f, "lbl_version").Text.StartsWith("Version."),
               Sub(f)
                 Find(Of TextBox)(f, "txt_password").Text = Password
                 Find(Of Button)(f, "btn_ok").PerformClick()
               End Sub)
      If Not splash.Start_Pos() Then Throw New InvalidOperationException("The registered terminal was asked to register again.")
      Main.Show()
      Application.DoEvents()
      If messages.Count > 0 Then Throw New InvalidOperationException("The start showed: " & String.Join(" | ", messages))
    Catch
      Dispose()
      Throw
    Finally
      tm.Stop()
    End Try
  End Sub

  ''' <summary>The setup wizard's server install: the company page, the server page and its Next, which runs the apply page.</summary>
  Private Sub Install()
    Wizard.frmcompany.txt_company_name.Text = "Acme Foods"
    Wizard.frmcompany.txt_id.Text = "admin"
    Wizard.frmcompany.txt_password.Text = Password
    Wizard.frmwelcome.rd_client.Checked = False
    Wizard.frmwelcome.rd_server.Checked = True
    Wizard.frmserver.Show()
    Application.DoEvents()
    Wizard.frmserver.cmbServer.Text = Sql.Server
    Wizard.frmserver.ComboBox2.Text = Database
    Wizard.frmserver.txt_user_id.Text = "sa"
    Wizard.frmserver.txt_password.Text = "sa"
    WhenOpen(Function(f) TypeOf f Is Setup_Wizard.frm_apply_wizard AndAlso DirectCast(f, Setup_Wizard.frm_apply_wizard).btn_next.Enabled,
             Sub(f) DirectCast(f, Setup_Wizard.frm_apply_wizard).btn_next.PerformClick())
    Wizard.frmserver.btn_next.PerformClick()
    Wizard.frmcreatefiles.Hide()
  End Sub

  ''' <summary>A back-office page's form, created by its sys_pages.form_name from the POS assembly as frm_backoffice creates it, and shown.</summary>
  Public Function Open(Of T As Form)() As T
    Dim name = Query("SELECT form_name FROM sys_pages WHERE form_name = @p0", GetType(T).Name).Rows(0)(0)
    Dim f = DirectCast(GetType(MelriLio.frmsplash).Assembly.CreateInstance("MelriLio." & CStr(name)), T)
    f.Show()
    Application.DoEvents()
    Return f
  End Function

  ''' <summary>Runs SQL on the POS's database, with the values as parameters @p0, @p1, ...; gives its first result.</summary>
  Public Function Query(text As String, ParamArray values() As Object) As DataTable
    Using cn As New SqlConnection(Sql.ConnectionString(Database))
      cn.Open()
      Dim cmd As New SqlCommand(text, cn)
      For i = 0 To values.Length - 1
        cmd.Parameters.AddWithValue("@p" & i, values(i))
      Next
      Dim t As New DataTable
      t.Load(cmd.ExecuteReader())
      Return t
    End Using
  End Function

  Public Sub Dispose() Implements IDisposable.Dispose
    For Each f In Application.OpenForms.Cast(Of Form)().ToList()
      If TypeOf f Is MelriLio.frm_new_main OrElse TypeOf f Is MelriLio.frmsplash Then f.Dispose() Else f.Hide()
    Next
    Dim key = New SelreFen.MyRegistery().Get_Connection_Registery_Key()
    If key IsNot Nothing Then key.DeleteSubKeyTree("Northwind Suite", False)
    SqlConnection.ClearAllPools()
    Sql.Dispose()
  End Sub
End Class
