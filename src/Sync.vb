Public Class Sync
    Inherits Form
End Class
