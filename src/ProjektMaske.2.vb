Partial Public Class ProjektMaske
    Inherits System.Windows.Forms.Form

End Class
