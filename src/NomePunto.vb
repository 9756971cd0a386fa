Public Class NomePunto

End Class
