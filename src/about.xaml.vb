''' <summary>
''' The about page declares no named elements or handlers, so this code-behind needs nothing.
''' </summary>
Public Class About

End Class
