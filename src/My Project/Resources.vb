Namespace My.Resources
    ''' <summary>
    ''' The program's own resources, embedded from this folder by the project file.
    ''' </summary>
    Friend Module Resources
        Friend ReadOnly Property startup() As Icon
            Get
                Return New Icon(GetType(Resources).Assembly.GetManifestResourceStream("startup.ico"))
            End Get
        End Property
    End Module
End Namespace
