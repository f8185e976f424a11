''' <summary>
''' Form for the HRUs; mPublics keeps one, and nothing more of it is used.
''' </summary>
Public Class frmHRU
    Inherits Form
End Class
