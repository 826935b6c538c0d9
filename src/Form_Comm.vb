Public Class Form_Comm
    Inherits System.Windows.Forms.Form
End Class
