Partial Class EditGages
End Class
