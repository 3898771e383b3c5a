' Modal message box of FormMain: showMessage sets the text and shows the one reused instance.
Public Class FormMessage

    ''' <summary>
    ''' Replaces the shown text; lines are separated by vbNewLine.
    ''' </summary>
    Public Sub setMessage(ByVal text As String)
        LabelMessage.Text = text
    End Sub
End Class
