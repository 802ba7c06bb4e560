''' <summary>
''' A Windows Forms form that adds no members to the inherited Form.
''' </summary>
Public Class SD_Card
    Inherits System.Windows.Forms.Form

End Class
