Imports DorvaDor.DCAdmin

Friend Class Utilities

    ''' <summary>
    ''' Private so the class is never instantiated; callers use only its shared members.
    ''' </summary>
    Private Sub New()
    End Sub

    Public Shared Function ChangeProtocol(ByVal url As String, ByVal sslMode As Boolean) As String
        Dim uriBuilder As New UriBuilder(url) With {
            .Scheme = If(sslMode, "https", "http"),
            .Port = -1
        }
        Return uriBuilder.Uri.ToString()
    End Function

    ''' <summary>
    ''' The proxy types are distinct, so the four fields are copied one by one.
    ''' </summary>
    Public Shared Function GetDCServiceEnviron(adminEnviron As Environ) As DCService.Environ
        Return New DCService.Environ With {
            .UserID = adminEnviron.UserID,
            .UUID = adminEnviron.UUID,
            .Host = adminEnviron.Host,
            .Port = adminEnviron.Port
        }
    End Function

    ''' <summary>
    ''' Same field-by-field copy as GetDCServiceEnviron, but producing the GC proxy type.
    ''' </summary>
    Public Shared Function GetGCServiceEnviron(adminEnviron As Environ) As GCService.Environ
        Return New GCService.Environ With {
            .UserID = adminEnviron.UserID,
            .UUID = adminEnviron.UUID,
            .Host = adminEnviron.Host,
            .Port = adminEnviron.Port
        }
    End Function

End Class
