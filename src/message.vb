' Implements a custom modal message box as a form that is driven through its shared Show
' overloads. Each overload builds a fresh instance, copies the shared error flag, error text and
' quit-checkbox flag into its controls, picks which button set is visible, shows it modally and
' then disposes it. The button handlers store the clicked choice in the shared dialogResult, which
' callers read after Show returns. FormClosing clears the error state, so a caller must set
' ErrorFlag and ErrorMessage again before each Show that needs them.
Imports System.Windows.Forms

Public Class message
    ''' <summary>
    ''' Shared, so it is still readable after the instance is disposed. Nothing resets it, so a
    ''' dialog closed without clicking one of the handled buttons leaves the previous choice in
    ''' place.
    ''' </summary>
    Friend Shared dialogResult As DialogResult
    Private Shared FormTitle As String = Application.ProductName
    ''' <summary>
    ''' Set by callers before Show, and cleared in FormClosing after every dialog.
    ''' </summary>
    Friend Shared ErrorFlag As Boolean = False
    Friend Shared ErrorMessage As String = ""
    ''' <summary>
    ''' This class never resets it. It decides whether the checkbox is shown and whether confirming
    ''' saves the checkbox to the registry.
    ''' </summary>
    Friend Shared IsQuitPressed As Boolean = False
    Private HeaderMouseDownLocation As Point
    ''' <summary>
    ''' Points at the instance currently being shown and is replaced on every Show.
    ''' </summary>
    Private Shared msg As message = Nothing

    Private Sub message_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    ''' <summary>
    ''' Only the OK button is made visible here; the other buttons keep the visibility the form was
    ''' designed with.
    ''' </summary>
    Public Shared Overloads Sub Show(ByVal Message As String)
        msg = New message()
        msg.btnError.Visible = ErrorFlag
        ' An empty message keeps the label's designed text instead of blanking it.
        If Not Message = "" Then
            msg.lblAlertText.Text = Message
        End If
        msg.txtError.Text = ErrorMessage
        msg.ok_button.Visible = True
        msg.checkBox1.Visible = IsQuitPressed
        msg.ShowDialog()
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here once
        ' the user has answered.
        msg.Dispose()
    End Sub

    ''' <summary>
    ''' YesNoCancel uses yes_button, no_button and cancel_button, while YesNo uses the separate
    ''' yesno_ pair. Both Yes buttons and both No buttons set the same result.
    ''' </summary>
    Public Shared Overloads Sub Show(ByVal Message As String, ByVal btn As MessageBoxButtons)
        msg = New message()
        If Not Message = "" Then
            msg.lblAlertText.Text = Message
        End If
        msg.btnError.Visible = ErrorFlag
        msg.txtError.Text = ErrorMessage
        msg.checkBox1.Visible = IsQuitPressed
        If btn = MessageBoxButtons.OK Then
            msg.yes_button.Visible = False
            msg.no_button.Visible = False
            msg.cancel_button.Visible = False
            msg.yesno_yes_btn.Visible = False
            msg.yesno_no_btn.Visible = False
            msg.ok_button.Visible = True
            msg.ShowDialog()
        ElseIf btn = MessageBoxButtons.YesNoCancel Then
            msg.yesno_yes_btn.Visible = False
            msg.yesno_no_btn.Visible = False
            msg.ok_button.Visible = False
            msg.yes_button.Visible = True
            msg.no_button.Visible = True
            msg.cancel_button.Visible = True
            msg.ShowDialog()
        ElseIf btn = MessageBoxButtons.YesNo Then
            msg.ok_button.Visible = False
            msg.yes_button.Visible = False
            msg.no_button.Visible = False
            msg.cancel_button.Visible = False
            msg.yesno_yes_btn.Visible = True
            msg.yesno_no_btn.Visible = True
            msg.ShowDialog()
        Else
            ' Other button sets show the OK button that the form loads with.
            msg.ShowDialog()
        End If
        msg.Dispose()
    End Sub

    Public Shared Overloads Sub Show(ByVal Message As String, ByVal btn As MessageBoxButtons, ByVal title As String)
        msg = New message()
        ' The title is assigned even when it is empty, unlike the message, so an empty title
        ' blanks the header.
        msg.lblAlertHeader.Text = title
        If Not Message = "" Then
            msg.lblAlertText.Text = Message
        End If
        msg.txtError.Text = ErrorMessage
        msg.btnError.Visible = ErrorFlag
        msg.checkBox1.Visible = IsQuitPressed
        If btn = MessageBoxButtons.OK Then
            msg.yes_button.Visible = False
            msg.no_button.Visible = False
            msg.cancel_button.Visible = False
            msg.yesno_yes_btn.Visible = False
            msg.yesno_no_btn.Visible = False
            msg.ok_button.Visible = True
            msg.ShowDialog()
        ElseIf btn = MessageBoxButtons.YesNoCancel Then
            msg.yesno_yes_btn.Visible = False
            msg.yesno_no_btn.Visible = False
            msg.ok_button.Visible = False
            msg.yes_button.Visible = True
            msg.no_button.Visible = True
            msg.cancel_button.Visible = True
            msg.ShowDialog()
        ElseIf btn = MessageBoxButtons.YesNo Then
            msg.ok_button.Visible = False
            msg.yes_button.Visible = False
            msg.no_button.Visible = False
            msg.cancel_button.Visible = False
            msg.yesno_yes_btn.Visible = True
            msg.yesno_no_btn.Visible = True
            msg.ShowDialog()
        Else
            msg.ShowDialog()
        End If
        msg.Dispose()
    End Sub

    ''' <summary>
    ''' Confirming (Yes or OK) is the only case that saves the checkbox, and only while
    ''' IsQuitPressed is set.
    ''' </summary>
    Private Sub yes_button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles yes_button.Click
        dialogResult = DialogResult.Yes
        If IsQuitPressed Then
            SetDialogSetting()
        End If
        Me.Close()
    End Sub

    Private Sub yesno_yes_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles yesno_yes_btn.Click
        dialogResult = DialogResult.Yes
        If IsQuitPressed Then
            SetDialogSetting()
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Cancel and No close without saving the checkbox, so a ticked box is discarded.
    ''' </summary>
    Private Sub cancel_button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cancel_button.Click
        dialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub no_button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles no_button.Click
        dialogResult = DialogResult.No
        Me.Close()
    End Sub

    Private Sub ok_button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ok_button.Click
        dialogResult = DialogResult.OK
        If IsQuitPressed Then
            SetDialogSetting()
        End If
        Me.Close()
    End Sub

    Private Sub btnCloseFields_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCloseFields.Click
        dialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs however the form closes, so a later Show without new error details hides the error
    ''' button.
    ''' </summary>
    Private Sub message_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ErrorFlag = False
        ErrorMessage = ""
    End Sub

    ''' <summary>
    ''' AskOnExit becomes the inverse of the checkbox: checked gives False. The in-memory value is
    ''' updated before the write, and a missing key throws out of the click handler before Me.Close
    ''' runs. Finally closes the key whether or not the write succeeds.
    ''' </summary>
    Private Sub SetDialogSetting()
        Dim Key As Microsoft.Win32.RegistryKey = Nothing
        Try
            Key = GlobalRegistry.OpenRegistry()
            If Key Is Nothing Then
                Throw New Exception()
            End If
            GlobalVariables.AskOnExit = Not checkBox1.Checked
            Key.SetValue("askonexit", GlobalVariables.AskOnExit)
        Finally
            If Not Key Is Nothing Then
                Key.Close()
            End If
        End Try
    End Sub

    Private Sub yesno_no_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles yesno_no_btn.Click
        dialogResult = DialogResult.No
        Me.Close()
    End Sub

    ''' <summary>
    ''' A "+" caption marks the collapsed state. Clicking grows the form to 329 pixels and shows
    ''' "-", and clicking again returns to 174. The panel and the form are kept at the same height.
    ''' </summary>
    Private Sub btnError_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnError.Click
        If btnError.Text = "+" Then
            panelAlert.Height = 329
            Me.Height = 329
            btnError.Text = "-"
        Else
            panelAlert.Height = 174
            Me.Height = 174
            btnError.Text = "+"
        End If
    End Sub

    Private Sub lblAlertHeader_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblAlertHeader.MouseDown
        ' The point is relative to the label, which MouseMove uses as the grab point.
        HeaderMouseDownLocation = e.Location
    End Sub

    Private Sub lblAlertHeader_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblAlertHeader.MouseMove
        ' Shifting the form by the cursor's offset from the grab point keeps that point under the
        ' cursor while the form is dragged. For example, pressing at (10,5) and moving to (15,5)
        ' adds 5 to Left.
        If e.Button = MouseButtons.Left Then
            Me.Left = Me.Left + (e.X - HeaderMouseDownLocation.X)
            Me.Top = Me.Top + (e.Y - HeaderMouseDownLocation.Y)
        End If
    End Sub

    Private Sub lblAlertHeader_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblAlertHeader.Click
    End Sub

    Private Sub panelAlert_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles panelAlert.Paint
    End Sub
End Class
