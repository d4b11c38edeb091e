''' <summary>
''' Opened by the menu's InfoP button; tests expect its Explication text to contain "premier
''' groupe".
''' </summary>
Public Class InfoPremier
End Class
