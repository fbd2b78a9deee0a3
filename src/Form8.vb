''' <summary>
''' A plain window: Form1 only reads whether it is Visible.
''' </summary>
Public Class Form8
    Inherits System.Windows.Forms.Form
End Class
