Partial Public Class frmPERSEmpInfo
    Inherits System.Windows.Forms.Form

#Region " Declarations "

#End Region

End Class
