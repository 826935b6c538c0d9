Public Class Form_Version
    Inherits System.Windows.Forms.Form
End Class
