''' <summary>The text box the parameter screens use for their entries.</summary>
Public Class MyTextBox
    Inherits TextBox
End Class
