Public Class frmAfrPoor

End Class
