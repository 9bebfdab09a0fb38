Partial Class dsReferenceERP1
    Partial Class crms_reference_erpDataTable

    End Class

End Class
