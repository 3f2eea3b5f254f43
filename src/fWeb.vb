''' <summary>
''' Never shown: holds the browser control that fMain uses to download the update file.
''' </summary>
Public Class fWeb

End Class
