' The till behind the licence check (PosBehindLicence), for the tests of the POS screen's jobs that
' start from its function buttons: message boxes noted and closed (or answered), the report spool, the cashier
' printer, the print stand-in for the drawer kick, and the till opened from the main screen.
Public MustInherit Class PosTill
    Implements IDisposable

    Protected ReadOnly Pos As New PosBehindLicence
    Protected ReadOnly Messages As New List(Of String)
    ''' <summary>The buttons (yes, no) that answer the next Yes/No boxes in turn; with none left a box is closed (No).</summary>
    Protected ReadOnly Answers As New Queue(Of String)
    Protected ReadOnly Watch As New Timer With {.Interval = 100}
    Protected ReadOnly Spool As String = IO.Path.Combine(IO.Path.GetTempPath(), "pos-spool-" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        ' Every message box the jobs show is noted and closed (a Yes/No box answered from Answers), once.
        AddHandler Watch.Tick, Sub()
                                   For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Visible).ToList()
                                       If f.GetType().Name = "MessageBoxForm" Then
                                           Messages.Add(CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
                                           f.Close()
                                       ElseIf TypeOf f Is MelriLio.frmmessage AndAlso Not Equals(f.Tag, "answered") Then
                                           Dim box = DirectCast(f, MelriLio.frmmessage)
                                           ' A button takes a click once the box has shown it (in its Load).
                                           Dim answer = If(box.Buttons = MsgBoxStyle.YesNo AndAlso Answers.Count > 0, DirectCast(box.Controls.Find(Answers.Peek(), True)(0), Button), Nothing)
                                           If answer Is Nothing OrElse answer.CanSelect Then
                                               If box.Tag Is Nothing Then Messages.Add(box.LinkLabel1.Text)
                                               If answer Is Nothing Then
                                                   box.Tag = "noted"
                                                   f.Close()
                                               Else
                                                   box.Tag = "answered"
                                                   Answers.Dequeue()
                                                   answer.PerformClick()
                                               End If
                                           End If
                                       End If
                                   Next
                               End Sub
        Watch.Start()
        ' Printouts go to the report stand-in's spool folder; the till's cashier printer is "Cashier".
        Environment.SetEnvironmentVariable("REPORT_SPOOL", Spool)
        ' The drawer is kicked through c:\escapes.txt (under Mono: escapes.txt in a folder c: of the
        ' working folder) and "print", here the print stand-in (stubs/DosPrint); the receipt printer is
        ' made the default through "rundll32 printui.dll", here the PrintUI stand-in.
        IO.Directory.CreateDirectory("c:")
        IO.Directory.CreateDirectory(Spool)
        Dim root = IO.Path.GetDirectoryName(GetType(PosTill).Assembly.Location)
        Do Until IO.File.Exists(IO.Path.Combine(root, "suite.slnx"))
            root = IO.Path.GetDirectoryName(root)
        Loop
        For Each stub In {"DosPrint", "PrintUI"}
            Dim dir = IO.Path.Combine(root, "stubs", stub, "bin", "Debug", "net48")
            If Not Environment.GetEnvironmentVariable("PATH").Contains(dir) Then Environment.SetEnvironmentVariable("PATH", dir & IO.Path.PathSeparator & Environment.GetEnvironmentVariable("PATH"))
        Next
        Pos.Query("DELETE FROM sys_pos_parameter_value WHERE sys_pos_id = 1 AND sys_parameter_id = 17; INSERT INTO sys_pos_parameter_value (sys_pos_id, branch_master_id, company_master_id, sys_parameter_id, value) VALUES (1, 1, 1, 17, N'Cashier')")
        MelriLio.My.MyProject.Forms.frmsplash.get_sys_pos_parameter_value(1)
    End Sub

    ''' <summary>Opens the till from the main screen (the first time with this opening cash in the drawer); act runs on the till, which is closed after it.</summary>
    Protected Sub OnTill(opening_cash As Decimal, act As Action(Of MelriLio.frm_pos))
        WhenOpen(Function(f) TypeOf f Is MelriLio.frm_open_drawer AndAlso Loaded(f),
                 Sub(f)
                     PaymentRow(f, "Cash").Cells("payment_type_qty").Value = opening_cash
                     Find(Of Button)(f, "Button3").PerformClick()
                 End Sub)
        ' The till has loaded once its please-wait box is hidden (or a message has stopped the load).
        WhenOpen(Function(f) TypeOf f Is MelriLio.frm_pos AndAlso (Messages.Count > 0 OrElse (DirectCast(f, MelriLio.frm_pos).frmwait IsNot Nothing AndAlso Not DirectCast(f, MelriLio.frm_pos).frmwait.Visible)),
                 Sub(f)
                     Try
                         act(DirectCast(f, MelriLio.frm_pos))
                     Finally
                         If Not f.IsDisposed Then f.Close()
                     End Try
                 End Sub)
        Pos.Main.btn_pos.PerformClick()
    End Sub

    ''' <summary>Answers the main screen's login after the till has closed the shift.</summary>
    Protected Sub LoginAfterClose()
        WhenOpen(Function(f) TypeOf f Is MelriLio.frm_privilage_login,
                 Sub(f)
                     Find(Of TextBox)(f, "txt_pass").Text = PosBehindLicence.Password
                     Find(Of Button)(f, "btn_ok").PerformClick()
                 End Sub)
    End Sub

    ''' <summary>A drawer form has loaded once its payment types are listed.</summary>
    Protected Shared Function Loaded(f As Form) As Boolean
        Return Find(Of DataGridView)(f, "dg_payment_types").Rows.Count > 0
    End Function

    Protected Shared Function PaymentRow(f As Form, name As String) As DataGridViewRow
        Return Find(Of DataGridView)(f, "dg_payment_types").Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("branch_payment_type_en_name").Value) = name)
    End Function

    Protected Function SpoolText(printer As String) As String
        Dim file = IO.Path.Combine(Spool, printer & ".txt")
        Dim until = Now.AddSeconds(10)
        Do Until IO.File.Exists(file) OrElse Now > until
            Application.DoEvents()
            Threading.Thread.Sleep(100)
        Loop
        Return If(IO.File.Exists(file), IO.File.ReadAllText(file), "")
    End Function


    Public Sub Dispose() Implements IDisposable.Dispose
        Watch.Stop()
        For Each m In Messages : Console.WriteLine("MSG " & m) : Next
        Pos.Dispose()
        Try
            IO.Directory.Delete(Spool, True)
        Catch
        End Try
    End Sub
End Class
