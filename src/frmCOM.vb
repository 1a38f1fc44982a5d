Public Class frmCOM

End Class
