Partial Class frmLigacoes
    Inherits System.Windows.Forms.Form

End Class
