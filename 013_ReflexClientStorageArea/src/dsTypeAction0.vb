Partial Class dsTypeAction0

End Class
