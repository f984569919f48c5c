''' <summary>
''' Settings shared by the whole project. AskOnExit stays True until the dialog stores otherwise.
''' </summary>
Friend Module GlobalVariables

    Public AskOnExit As Boolean = True

End Module
