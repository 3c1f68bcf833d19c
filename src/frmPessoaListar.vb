Public Class frmPessoaListar
    Inherits System.Windows.Forms.Form

End Class
