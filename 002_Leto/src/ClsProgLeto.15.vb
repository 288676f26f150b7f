Imports torvemex.base
Partial Public Class ClsProgLeto
    Inherits ClsProg

End Class
