Partial Public Class frmComptabActualCaracterístiques
    Inherits System.Windows.Forms.Form

#Region " Codi generat pel Disseny de Windows Form "

#End Region

End Class
