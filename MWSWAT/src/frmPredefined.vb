''' <summary>
''' Form for a predefined watershed; mPublics keeps one, and nothing more of it is used.
''' </summary>
Public Class frmPredefined
    Inherits Form
End Class
