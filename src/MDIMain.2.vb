Partial Public Class mdiMain
    Inherits System.Windows.Forms.Form

End Class
