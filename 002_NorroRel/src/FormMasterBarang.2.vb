Imports ADODB

Partial Public Class FormMasterBarang
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

End Class
