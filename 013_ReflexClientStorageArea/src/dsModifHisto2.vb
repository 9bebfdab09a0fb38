Option Strict Off
Option Explicit On

Partial Class dsModifHisto2

    Partial Class crmx_modif_histo_eDataTable

    End Class

    Partial Class crmx_modif_histo_dDataTable

    End Class

End Class
