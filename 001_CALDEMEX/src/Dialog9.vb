Public Class Dialog9
End Class
