Public Class frmColorSetup

End Class
