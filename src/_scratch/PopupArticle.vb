' SCRATCH placeholder so the build runs; the owner replaces this file with the real class
Public Class PopupArticle
    Inherits Form
End Class
