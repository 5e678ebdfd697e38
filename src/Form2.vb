''' <summary>
''' Form4_Load creates this form and calls nothing on it.
''' </summary>
Public Class Form2
    Inherits System.Windows.Forms.Form
End Class
