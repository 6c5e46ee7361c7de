''' <summary>
''' One entry of a plain combo list: the value kept (ValueMember "Value") and the text shown
''' (DisplayMember "Display").
''' </summary>
Public Class ComboItemDto
    Public Property Value As Object
    Public Property Display As String

    Public Sub New(value As Object, display As String)
        Me.Value = value
        Me.Display = display
    End Sub
End Class
