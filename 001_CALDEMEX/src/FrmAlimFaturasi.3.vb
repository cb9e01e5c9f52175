Partial Public Class FrmAlimFaturasi
    Inherits System.Windows.Forms.Form
End Class
