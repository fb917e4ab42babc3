Partial Class dsVelleTra
End Class
