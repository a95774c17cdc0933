Partial Class DupChecker
    Inherits System.Windows.Forms.Form
    Friend WithEvents LLeldedor As System.Windows.Forms.LinkLabel
End Class
