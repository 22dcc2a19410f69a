''' <summary>
''' The program keeps its state in module globals, so the tests run one at a time, each on a fresh
''' temporary data folder, with the registry (the licence) in a temporary folder too.
''' </summary>
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public MustInherit Class TestFolders

    Protected ReadOnly m_strRoot As String = Path.Combine(Path.GetTempPath(), "mss-test-" & Guid.NewGuid().ToString("N"))

    Shared Sub New()
        Environment.SetEnvironmentVariable("MONO_REGISTRY_PATH", Path.Combine(Path.GetTempPath(), "mss-test-registry-" & Guid.NewGuid().ToString("N")))
    End Sub

    Protected Sub New()
        g_strApplicationDataDirectory = Path.Combine(m_strRoot, "data")
        g_strApplicationBackupPath = Path.Combine(m_strRoot, "backup")
        CheckAppFileStructure()
    End Sub

    ' A loopback port that nothing listens on, for a server the test starts.
    Protected Shared Function FreePort() As Integer
        Dim tlListener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        tlListener.Start()
        FreePort = CType(tlListener.LocalEndpoint, Net.IPEndPoint).Port
        tlListener.Stop()
    End Function

End Class
