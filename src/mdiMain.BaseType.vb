Partial Public Class mdiMain
    Inherits Global.System.Windows.Forms.Form

End Class
