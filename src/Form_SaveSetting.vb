Public Class Form_SaveSetting
    Inherits System.Windows.Forms.Form
End Class
