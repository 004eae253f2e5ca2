Public Class AddStartup

End Class
