Public Class FormHelpSIM
    Inherits Form
End Class
Public Class FormHelpReplay
    Inherits Form
End Class
