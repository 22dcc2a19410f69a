''' <summary>
''' Holds the shared user agent that every download request sends.
''' </summary>
Friend Module modSettings
    Friend g_strUserAgent As String = "Valtatia Mobile Update Platform"

End Module
