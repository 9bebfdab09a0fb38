Imports CalreVo.Controls
Imports CalreVo.Portail.Donnees
Imports System.Data.SqlClient


Partial Public Class frmDetailEtablis
    Inherits System.Windows.Forms.Form

End Class
