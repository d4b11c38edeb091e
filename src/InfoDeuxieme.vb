''' <summary>
''' Opened by the menu's InfoD button; tests expect its Explication text to contain "deuxième
''' groupe".
''' </summary>
Public Class InfoDeuxieme
End Class
