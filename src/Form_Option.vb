Public Class Form_Option
    Inherits System.Windows.Forms.Form
End Class
