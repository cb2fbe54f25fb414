Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Runs GS2's forms as the program does and answers the dialogs that they open.</summary>
Friend Module Ui

    Private Const Members As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public

    ''' <summary>The texts of the message boxes (or titles of other forms) that Note closed.</summary>
    Friend ReadOnly Messages As New List(Of String)

    ''' <summary>Runs a test's body on a UI thread of its own, then closes every form it left open.</summary>
    Sub Run(body As Action)
        Dim failure As Exception = Nothing
        Dim thread As New Thread(Sub()
                                     Messages.Clear()
                                     Opened.Clear()
                                     Try
                                         body()
                                     Catch ex As Exception
                                         failure = ex
                                     End Try
                                     For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                         f.Dispose()
                                     Next
                                 End Sub)
        thread.SetApartmentState(ApartmentState.STA)
        thread.Start()
        thread.Join()
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>Every modal form that opened during WithDialogs, in order.</summary>
    Friend ReadOnly Opened As New List(Of Form)

    ''' <summary>Runs act; each modal form that opens meanwhile goes in turn to the next handler.</summary>
    Sub WithDialogs(act As Action, ParamArray handlers As Action(Of Form)())
        Dim before As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form))
        Dim known As New HashSet(Of Form)(before)
        Dim queue As New Queue(Of Action(Of Form))(handlers)
        Dim started As Date = Date.Now
        Dim failure As Exception = Nothing
        Dim timer As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                    If known.Contains(f) OrElse Not f.Visible OrElse Not f.Modal Then Continue For
                    known.Add(f)
                    Opened.Add(f)
                    If queue.Count = 0 Then Continue For
                    ' Handled after this tick, so that a dialog which the handler opens is answered too.
                    Dim handler As Action(Of Form) = queue.Dequeue()
                    f.BeginInvoke(Sub()
                                      Try
                                          handler(f)
                                      Catch ex As Exception
                                          failure = ex
                                          f.Close()
                                      End Try
                                  End Sub)
                Next
                If Date.Now - started > TimeSpan.FromSeconds(30) Then
                    ' A dialog that no handler closes would hold the test for ever.
                    For Each f As Form In Application.OpenForms.Cast(Of Form).Where(Function(o) o.Modal AndAlso Not before.Contains(o)).ToList()
                        failure = New Exception($"nothing answered the dialog {f.Text}")
                        f.Close()
                    Next
                End If
            End Sub
        timer.Start()
        Try
            act()
        Finally
            timer.Stop()
        End Try
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
        Assert.True(queue.Count = 0, $"{queue.Count} expected dialog(s) did not open")
    End Sub

    ''' <summary>Pumps messages until the condition holds, for ten seconds at most.</summary>
    Function WaitFor(condition As Func(Of Boolean)) As Boolean
        Dim started As Date = Date.Now
        While Not condition() AndAlso Date.Now - started < TimeSpan.FromSeconds(10)
            Application.DoEvents()
            Thread.Sleep(20)
        End While
        Return condition()
    End Function

    ''' <summary>
    ''' The main form as the program makes it, shown, then set up as its Shown handler does once the
    ''' licence is granted: the dialogs that open go to browse in turn, then the view gets the image and overlay.
    ''' </summary>
    Function OpenMain(ParamArray browse As Action(Of Form)()) As Form_GS2_SAMPLE
        Dim form As New Form_GS2_SAMPLE
        Dim shown As MethodInfo = GetType(Form_GS2_SAMPLE).GetMethod("formMain_Shown", Members)
        GetType(Form).GetEvent("Shown").RemoveEventHandler(form, [Delegate].CreateDelegate(GetType(EventHandler), form, shown))
        form.Show()
        WithDialogs(Sub() Call_(form, "fnSetIniFile"), browse)
        If Not form.IsDisposed Then
            Dim view As FVIL.Forms.CFviImageView = Find(Of FVIL.Forms.CFviImageView)(form, "CFviImageView1")
            view.Image = Field(Of FVIL.Data.CFviImage)(form, "m_image")
            view.Display.Overlays.Add(Field(Of FVIL.GDI.CFviOverlay)(form, "m_overlay"))
        End If
        Return form
    End Function

    ''' <summary>The main form in file mode with the picture loaded through LoadFile.</summary>
    Function Loaded(path As String) As Form_GS2_SAMPLE
        Dim form As Form_GS2_SAMPLE = OpenMain(AddressOf UseFile)
        WithDialogs(Sub() Click(form, "buttonLoadImageFile"), Choose(path))
        Return form
    End Function

    ''' <summary>Registers a pattern through パタン登録: a drag over the rectangle, and a right click on the mark if one is given.</summary>
    Sub Register(form As Form, rect As Rectangle, Optional mark As Point? = Nothing)
        WithDialogs(Sub() Click(form, "buttonSetPattern"),
                    Sub(dialog)
                        Dim view As Control = Find(Of FVIL.Forms.CFviImageView)(dialog, "cFviImageView1")
                        Drag(view, rect.Location, New Point(rect.Right - 1, rect.Bottom - 1))
                        If mark.HasValue Then Mouse(view, "OnMouseDown", mark.Value, MouseButtons.Right)
                        Click(dialog, "buttonExec")
                    End Sub)
    End Sub

    ''' <summary>A mouse event at a place in the control, as the user makes it.</summary>
    Sub Mouse(view As Control, name As String, p As Point, Optional button As MouseButtons = MouseButtons.Left)
        GetType(Control).GetMethod(name, Members).Invoke(view, {New MouseEventArgs(button, 1, p.X, p.Y, 0)})
    End Sub

    ''' <summary>A left drag from one place to another, both included.</summary>
    Sub Drag(view As Control, from As Point, [to] As Point)
        Mouse(view, "OnMouseDown", from)
        Mouse(view, "OnMouseMove", [to])
        Mouse(view, "OnMouseUp", [to])
    End Sub

    ''' <summary>Answers the settings-file dialog with file mode: no camera.</summary>
    Sub UseFile(dialog As Form)
        Find(Of CheckBox)(dialog, "CheckBoxUseFile").Checked = True
        Click(dialog, "ButtonOK")
    End Sub

    ''' <summary>Answers the settings-file dialog with a typed path.</summary>
    Function IniPath(path As String) As Action(Of Form)
        Return Sub(dialog)
                   Find(Of TextBox)(dialog, "TextBoxPath").Text = path
                   Click(dialog, "ButtonOK")
               End Sub
    End Function

    ''' <summary>Answers Mono's open or save file dialog with a path.</summary>
    Function Choose(path As String) As Action(Of Form)
        Return Sub(dialog)
                   All(Of ComboBox)(dialog)(1).Text = path
                   All(Of Button)(dialog).First(Function(b) b.Text = "Open" OrElse b.Text = "Save").PerformClick()
               End Sub
    End Function

    ''' <summary>Keeps a message box's text (another form's title) in Messages and closes it.</summary>
    Sub Note(box As Form)
        Dim text As FieldInfo = box.GetType().GetField("msgbox_text", Members)
        Messages.Add(If(text Is Nothing, box.Text, CStr(text.GetValue(box))))
        box.Close()
    End Sub

    Function Find(Of T As Control)(parent As Control, name As String) As T
        Return DirectCast(parent.Controls.Find(name, True).Single(), T)
    End Function

    Function All(Of T As Control)(parent As Control) As List(Of T)
        Dim found As New List(Of T)
        For Each c As Control In parent.Controls
            If TypeOf c Is T Then found.Add(DirectCast(c, T))
            found.AddRange(All(Of T)(c))
        Next
        Return found
    End Function

    Sub Click(parent As Control, name As String)
        Find(Of Button)(parent, name).PerformClick()
    End Sub

    ''' <summary>A private field, or a property such as a control that is no longer on the form.</summary>
    Function Field(Of T)(owner As Object, name As String) As T
        Dim f As FieldInfo = owner.GetType().GetField(name, Members)
        Return DirectCast(If(f IsNot Nothing, f.GetValue(owner), owner.GetType().GetProperty(name, Members).GetValue(owner)), T)
    End Function

    Sub Call_(owner As Object, name As String)
        owner.GetType().GetMethod(name, Members).Invoke(owner, Nothing)
    End Sub

End Module
