''' <summary>
''' An empty class that declares no members and holds no state.
''' </summary>
Public Class Gecici


End Class
