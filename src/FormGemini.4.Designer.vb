Partial Class FormGemini
    Inherits System.Windows.Forms.Form

End Class
