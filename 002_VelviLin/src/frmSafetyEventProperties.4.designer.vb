Partial Class frmSafetyEventProperties
    Inherits System.Windows.Forms.Form

End Class
