''' <summary>
''' Each test opens the dialog through message.Show as a caller does, and works it from a timer
''' tick inside the dialog's own message loop.
''' </summary>
Public Class MessageTests

    ''' <summary>
    ''' Runs show, and once the dialog is open runs act on it. A failed assertion closes the dialog
    ''' and is thrown again after show returns.
    ''' </summary>
    Private Shared Sub OnDialog(ByVal show As Action, ByVal act As Action(Of Form))
        ' The tick handler runs while show is still on the stack. So a failure is kept in this
        ' local and checked only after show has returned.
        Dim failure As Exception = Nothing
        ' This is the Windows Forms timer, so Tick fires on the UI thread from inside the modal
        ' loop that show starts. The 50 ms interval gives the dialog time to open first.
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                ' Stopping first makes act run only once, even if act pumps messages or takes
                ' longer than the interval.
                timer.Stop()
                Dim form As Form = Application.OpenForms("message")
                Try
                    act(form)
                Catch ex As Exception
                    failure = ex
                    ' Closing the dialog lets show return, so a failed test does not hang waiting
                    ' for a click.
                    form.Close()
                End Try
            End Sub
        timer.Start()
        show()
        timer.Dispose()
        If failure IsNot Nothing Then Throw failure
    End Sub

    Private Shared Function Find(ByVal form As Form, ByVal name As String) As Control
        ' The True argument searches nested controls too, and the first match is taken. An unknown
        ' name throws IndexOutOfRangeException.
        Return form.Controls.Find(name, True)(0)
    End Function

    Private Shared Function Visible(ByVal form As Form) As String()
        Dim names As String() = {"ok_button", "yes_button", "no_button", "cancel_button", "yesno_yes_btn", "yesno_no_btn"}
        ' Matches keep the order of the names array, so tests list expected buttons in that order.
        ' For example, YesNoCancel gives {"yes_button", "no_button", "cancel_button"}.
        Return Array.FindAll(names, Function(n) Find(form, n).Visible)
    End Function

    Private Shared Sub Click(ByVal form As Form, ByVal name As String)
        ' PerformClick raises Click as a user click would. The cast fails if the control is not a
        ' Button.
        CType(Find(form, name), Button).PerformClick()
    End Sub

    <Fact>
    Public Sub OkMessageShowsTextAndAnswersOk()
        OnDialog(Sub() message.Show("Saved"),
            Sub(form)
                Assert.Equal("Saved", Find(form, "lblAlertText").Text)
                Assert.Equal({"ok_button"}, Visible(form))
                ' Without a title, the header is expected to read "Message".
                Assert.Equal("Message", Find(form, "lblAlertHeader").Text)
                Click(form, "ok_button")
            End Sub)
        Assert.Equal(DialogResult.OK, message.dialogResult)

        OnDialog(Sub() message.Show(""),
            Sub(form)
                ' Empty text is expected to show the placeholder "Message text".
                Assert.Equal("Message text", Find(form, "lblAlertText").Text)
                Click(form, "ok_button")
            End Sub)
    End Sub

    <Fact>
    Public Sub ChoicesShowTheirButtonsAndAnswer()
        OnDialog(Sub() message.Show("Save?", MessageBoxButtons.YesNoCancel),
            Sub(form)
                Assert.Equal({"yes_button", "no_button", "cancel_button"}, Visible(form))
                Click(form, "no_button")
            End Sub)
        Assert.Equal(DialogResult.No, message.dialogResult)

        OnDialog(Sub() message.Show("Quit?", MessageBoxButtons.YesNo),
            Sub(form)
                ' YesNo is expected to use its own yesno_ buttons rather than yes_button and
                ' no_button.
                Assert.Equal({"yesno_yes_btn", "yesno_no_btn"}, Visible(form))
                Click(form, "yesno_yes_btn")
            End Sub)
        Assert.Equal(DialogResult.Yes, message.dialogResult)
    End Sub

    <Fact>
    Public Sub TitleShowsInTheHeader()
        OnDialog(Sub() message.Show("Done", MessageBoxButtons.OK, "Backup"),
            Sub(form)
                Assert.Equal("Backup", Find(form, "lblAlertHeader").Text)
                Click(form, "ok_button")
            End Sub)
    End Sub

    <Fact>
    Public Sub ErrorDetailsExpandAndCollapse()
        ' The error state is set before Show, just as Program does for "--error".
        message.ErrorFlag = True
        message.ErrorMessage = "Stack trace"
        OnDialog(Sub() message.Show("Failed"),
            Sub(form)
                Dim panel As Control = Find(form, "panelAlert")
                Assert.True(Find(form, "btnError").Visible)
                Assert.Equal("Stack trace", Find(form, "txtError").Text)
                Click(form, "btnError")
                ' Expanding is expected to make both the form and the panel 329 high with "-" on
                ' the button. Collapsing returns both to 174 with "+", a difference of 155.
                Assert.Equal({329, 329, "-"}, {form.Height, panel.Height, Find(form, "btnError").Text})
                Click(form, "btnError")
                Assert.Equal({174, 174, "+"}, {form.Height, panel.Height, Find(form, "btnError").Text})
                Click(form, "ok_button")
            End Sub)
        ' After closing, the error state is expected to be cleared, so the next Show starts
        ' without details.
        Assert.False(message.ErrorFlag)
        Assert.Equal("", message.ErrorMessage)
    End Sub

    <Fact>
    Public Sub CloseButtonAnswersCancel()
        OnDialog(Sub() message.Show("Saved"), Sub(form) Click(form, "btnCloseFields"))
        Assert.Equal(DialogResult.Cancel, message.dialogResult)
    End Sub

    Private Shared Function StoredAskOnExit() As Object
        Using key As Microsoft.Win32.RegistryKey = GlobalRegistry.OpenRegistry()
            ' GetValue returns Nothing when the value is absent. A stored choice is expected as
            ' the string "False".
            Return key.GetValue("askonexit")
        End Using
    End Function

    <Fact>
    Public Sub DoNotAskAgainIsStoredOnlyByOk()
        Using key As Microsoft.Win32.RegistryKey = GlobalRegistry.OpenRegistry()
            ' Passing False means no exception when the value is already absent. The first check
            ' then starts from Nothing.
            key.DeleteValue("askonexit", False)
        End Using
        GlobalVariables.AskOnExit = True
        ' IsQuitPressed is shared state that makes checkBox1 appear, so the Finally block turns it
        ' off for the other tests.
        message.IsQuitPressed = True
        Try
            OnDialog(Sub() message.Show("Quit?", MessageBoxButtons.YesNoCancel),
                Sub(form)
                    CType(Find(form, "checkBox1"), CheckBox).Checked = True
                    Click(form, "no_button")
                End Sub)
            ' Ticking the box and answering No is expected to leave both the registry and
            ' AskOnExit untouched.
            Assert.Null(StoredAskOnExit())
            Assert.True(GlobalVariables.AskOnExit)

            OnDialog(Sub() message.Show("Quit?"),
                Sub(form)
                    Assert.True(Find(form, "checkBox1").Visible)
                    CType(Find(form, "checkBox1"), CheckBox).Checked = True
                    Click(form, "ok_button")
                End Sub)
            Assert.Equal("False", StoredAskOnExit())
            Assert.False(GlobalVariables.AskOnExit)
        Finally
            message.IsQuitPressed = False
        End Try
    End Sub

    <Fact>
    Public Sub DraggingTheHeaderMovesTheForm()
        OnDialog(Sub() message.Show("Saved"),
            Sub(form)
                Dim header As Control = Find(form, "lblAlertHeader")
                ' OnMouseDown and OnMouseMove are protected on Control, so reflection raises them
                ' on the header to simulate a drag without real input.
                Dim raise = Sub(name As String, e As MouseEventArgs) GetType(Control).GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(header, {e})
                Dim start As Point = form.Location
                raise("OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 10, 5, 0))
                raise("OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 25, 15, 0))
                ' Pressing at (10,5) and moving to (25,15) gives an offset of (15,10), which is
                ' expected to be added to the form's start location.
                Assert.Equal(New Point(start.X + 15, start.Y + 10), form.Location)
                Click(form, "ok_button")
            End Sub)
    End Sub

End Class
