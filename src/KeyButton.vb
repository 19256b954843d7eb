''' <summary>
''' Button that receives every key, including arrows and Tab, as input.
''' </summary>
Public Class KeyButton
    Inherits System.Windows.Forms.Button

    ' Treats every key as an input key so key presses reach the button's key handlers
    Protected Overrides Function IsInputKey(ByVal keyData As System.Windows.Forms.Keys) As Boolean
        Return True
    End Function

End Class
