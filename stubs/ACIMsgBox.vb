' Stand-in for the ACI_Message_Box library: shows the prompt in a plain modal message box.
Namespace ACI_Message_Box

    Public Class ACIMsgBox

        ''' <summary>
        ''' The three captions name the buttons of the real box; the stand-in keeps the standard ones.
        ''' </summary>
        Public Function Display(prompt As String, buttons As MsgBoxStyle, title As String, caption1 As String, caption2 As String, caption3 As String) As MsgBoxResult
            Return MsgBox(prompt, buttons, title)
        End Function

    End Class

End Namespace
