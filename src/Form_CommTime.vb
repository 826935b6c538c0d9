Public Class Form_CommTime
    Inherits System.Windows.Forms.Form
End Class
