Partial Class dsScenarioVent0
End Class
