' The program's resources: the window's icon, embedded as Resources\backupregistry.ico.
Namespace My.Resources
    Friend Module Resources
        Friend ReadOnly Property backupregistry() As System.Drawing.Icon
            Get
                Return New System.Drawing.Icon(GetType(Resources).Assembly.GetManifestResourceStream("RegistryBackup.backupregistry.ico"))
            End Get
        End Property
    End Module
End Namespace
