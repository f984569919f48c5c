''' <summary>
''' Shows one message dialog from the command line, then prints what it answered:
''' Example.exe [--ask] [--error DETAILS] TEXT [OK|YesNo|YesNoCancel [TITLE]]
''' </summary>
Module Program

    Sub Main(ByVal args As String())
        Dim rest As New List(Of String)(args)
        ' "--ask" is recognized only as the very first argument, so it must come before "--error".
        ' It sets message.IsQuitPressed before any dialog is shown.
        If rest.Count > 0 AndAlso rest(0) = "--ask" Then
            message.IsQuitPressed = True
            rest.RemoveAt(0)
        End If
        ' "--error" is taken only when a DETAILS value follows it. With args {"--error"},
        ' rest.Count is 1, so "--error" itself is shown as TEXT.
        If rest.Count > 1 AndAlso rest(0) = "--error" Then
            message.ErrorFlag = True
            message.ErrorMessage = rest(1)
            rest.RemoveRange(0, 2)
        End If
        If rest.Count = 1 Then
            message.Show(rest(0))
        ElseIf rest.Count = 2 Then
            ' Enum.Parse matches names case-sensitively and throws ArgumentException for a name
            ' that is not a MessageBoxButtons member.
            message.Show(rest(0), [Enum].Parse(GetType(System.Windows.Forms.MessageBoxButtons), rest(1)))
        ElseIf rest.Count = 3 Then
            message.Show(rest(0), [Enum].Parse(GetType(System.Windows.Forms.MessageBoxButtons), rest(1)), rest(2))
        Else
            ' Zero or more than three remaining arguments end here, and no dialog is shown.
            Console.WriteLine("Usage: Example.exe [--ask] [--error DETAILS] TEXT [OK|YesNo|YesNoCancel [TITLE]]")
            Return
        End If
        ' Printed after Show returns, which is when the clicked button's answer is read.
        Console.WriteLine("Result: " & message.dialogResult.ToString())
        Console.WriteLine("AskOnExit: " & GlobalVariables.AskOnExit)
    End Sub

End Module
