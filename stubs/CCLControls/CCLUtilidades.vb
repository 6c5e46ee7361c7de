' Stand-in for CCLUtilidades of the maker's grid control library (CCLControls), which can't be
' had: the message boxes the forms show for errors, alerts and yes/no questions.
Public Class CCLUtilidades

    ''' <summary>Shows the error's message, followed by the messages of its inner
    ''' exceptions.</summary>
    Public Shared Sub ShowError(ex As Exception)
        Dim texto As New System.Text.StringBuilder()
        Dim actual As Exception = ex
        While actual IsNot Nothing
            If texto.Length > 0 Then texto.AppendLine()
            texto.Append(actual.Message)
            actual = actual.InnerException
        End While
        ShowError(texto.ToString())
    End Sub

    Public Shared Sub ShowError(message As String)
        MessageBox.Show(message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    Public Shared Sub ShowAlert(message As String)
        MessageBox.Show(message, "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>Asks a yes/no question; True when the user answers yes.</summary>
    Public Shared Function Confirmacion(message As String, defaultButton As MessageBoxDefaultButton) As Boolean
        Return MessageBox.Show(message, "Confirmación", MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                               defaultButton) = DialogResult.Yes
    End Function

End Class
