Public Class frmFile

End Class
