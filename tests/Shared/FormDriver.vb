' Drives forms as a user would, for the test projects that link this file: find a control by name,
' act on a modal form (or a message box) once the loop that shows it has it on screen.
Imports System.Windows.Forms

Module FormDriver
    Function Find(Of T As Control)(parent As Control, name As String) As T
        Return DirectCast(parent.Controls.Find(name, True)(0), T)
    End Function

    ''' <summary>Runs act once on the first visible form that fits, from the modal loop that shows it, once its Load
    ''' has ended and its window is mapped: Mono lists a form, visible, from its Load, and runs timers in a Load's
    ''' DoEvents and while it waits for the map, before Shown; a form was acted on before it had filled its lists.</summary>
    Sub WhenOpen(fits As Func(Of Form, Boolean), act As Action(Of Form))
        Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        Dim loaded = GetType(Form).GetField("is_loaded", flags), mapping = GetType(Form).GetField("waiting_showwindow", flags)
        Dim tm As New Timer With {.Interval = 100}
        AddHandler tm.Tick, Sub()
                                Dim f As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.Visible AndAlso CBool(loaded.GetValue(x)) AndAlso Not CBool(mapping.GetValue(x)) AndAlso fits(x))
                                If f IsNot Nothing Then
                                    tm.Stop()
                                    act(f)
                                End If
                            End Sub
        tm.Start()
    End Sub

    ''' <summary>Answers the file dialog that opens next (Mono's: its form holds the dialog as owner) with this
    ''' file's full name, from the home folder, as the user would go to it with Personal: the folder the dialog
    ''' opens on may be missing (a new machine has no ~/Desktop), and Mono's Open then only says so.</summary>
    Sub PickFile(path As String)
        WhenOpen(Function(x) x.GetType().Name = "DialogForm",
                 Sub(x)
                     Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance
                     Dim dialog = x.GetType().GetField("owner", flags).GetValue(x)
                     Dim view = GetType(FileDialog).GetField("mwfFileView", flags).GetValue(dialog)
                     view.GetType().GetMethod("ChangeDirectory", flags, Nothing, {GetType(Object), GetType(String), GetType(String)}, Nothing).
                         Invoke(view, {Nothing, Environment.GetFolderPath(Environment.SpecialFolder.Personal), GetType(FileDialog).GetProperty("CustomFilter", flags).GetValue(dialog)})
                     DirectCast(GetType(FileDialog).GetField("fileNameComboBox", flags).GetValue(dialog), ComboBox).Text = path
                     DirectCast(GetType(FileDialog).GetField("openSaveButton", flags).GetValue(dialog), Button).PerformClick()
                 End Sub)
    End Sub

    ''' <summary>Clicks the button with this text on the next message box.</summary>
    Sub AnswerMsgBox(answer As String)
        WhenOpen(Function(f) f.GetType().Name = "MessageBoxForm",
                 Sub(f) f.Controls.Cast(Of Control)().OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = answer).PerformClick())
    End Sub

    ''' <summary>A user's click on the middle of a grid cell (a check box's box): Mono raises CellClick on
    ''' the mouse down and the cell's content click after the mouse up.</summary>
    Sub ClickMiddle(grid As DataGridView, row As Integer, column As String)
        Dim r = grid.GetCellDisplayRectangle(grid.Columns(column).Index, row, False)
        Dim e As New MouseEventArgs(MouseButtons.Left, 1, r.X + r.Width \ 2, r.Y + r.Height \ 2, 0)
        For Each m In {"OnMouseDown", "OnMouseUp", "OnMouseClick"}
            GetType(DataGridView).GetMethod(m, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grid, {e})
        Next
    End Sub

    ''' <summary>Pumps events until done holds (at most 30 s); whether it holds.</summary>
    Function WaitFor(done As Func(Of Boolean)) As Boolean
        Dim until = Now.AddSeconds(30)
        Do Until done() OrElse Now > until
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Loop
        Return done()
    End Function
End Module
