Namespace DCAdmin

    ' The data types and completion callbacks that the OBVILIO proxy names in its signatures.
    ' XmlSerializer needs each data class to be Public with a parameterless constructor; the
    ' members are the ones the program reads or writes.

    Public Class Environ
        ''' <summary>
        ''' Each property here is an auto-implemented String that starts as Nothing; XmlSerializer
        ''' writes no element for a property left at Nothing, so the receiver sees that value as
        ''' absent rather than as an empty string.
        ''' </summary>
        Public Property UserID As String
        Public Property UUID As String
        Public Property Host As String
        ''' <summary>
        ''' Port is carried as text, so "8080" and "80a" alike pass through unchanged; any numeric
        ''' or range check has to happen where the value is set or read.
        ''' </summary>
        Public Property Port As String
        ''' <summary>
        ''' WSURL exists only on this Environ; DCService.Environ and GCService.Environ share the
        ''' other four property names but are unrelated types, so moving values between them means
        ''' copying each property.
        ''' </summary>
        Public Property WSURL As String
    End Class

    ''' <summary>
    ''' With no members, an instance serializes as an empty element and child elements in received
    ''' XML have no property to land in; DCService.NWInfo is a separate type despite the same name.
    ''' </summary>
    Public Class NWInfo
    End Class

    ''' <summary>
    ''' Carries no data; only its type identity matters where a signature names it.
    ''' </summary>
    Public Class UserInfo
    End Class

    ''' <summary>
    ''' Also empty, and not a base of UserInformation2, so neither type can stand in for the other.
    ''' </summary>
    Public Class UserInformation
    End Class

    ''' <summary>
    ''' The three Integer properties start at 0, and an element missing from deserialized XML leaves
    ''' its property at 0, so a reported zero and an absent value look the same to the caller.
    ''' </summary>
    Public Class UserInformation2
        Public Property GeoMaxAddressLevel As Integer
        Public Property GeoMaxLocs As Integer
        Public Property GeoInterval As Integer
    End Class

    ''' <summary>
    ''' Uses the usual .NET event shape: sender is the object raising the event and e carries the
    ''' outcome.
    ''' </summary>
    Public Delegate Sub GetUsableNWInfosCompletedEventHandler(ByVal sender As Object, ByVal e As GetUsableNWInfosCompletedEventArgs)

    ''' <summary>
    ''' Inherits Error, Cancelled and UserState from AsyncCompletedEventArgs; a handler should test
    ''' Error and Cancelled before relying on the call having finished normally.
    ''' </summary>
    Public Class GetUsableNWInfosCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Friend limits construction to this assembly, so code elsewhere can receive these
        ''' arguments but not create them.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base constructor expects the exception first, then the cancellation flag, then
            ' the state object supplied when the asynchronous call began, so this order must be
            ' kept.
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class

    Public Delegate Sub GetUsableDCServerCompletedEventHandler(ByVal sender As Object, ByVal e As GetUsableDCServerCompletedEventArgs)

    ''' <summary>
    ''' Same structure as GetUsableNWInfosCompletedEventArgs; a distinct class per operation keeps a
    ''' handler typed for one call from being wired to another call's event.
    ''' </summary>
    Public Class GetUsableDCServerCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class

    Public Delegate Sub GetUsableGeoServerCompletedEventHandler(ByVal sender As Object, ByVal e As GetUsableGeoServerCompletedEventArgs)

    Public Class GetUsableGeoServerCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class

    Public Delegate Sub GetUserInformationCompletedEventHandler(ByVal sender As Object, ByVal e As GetUserInformationCompletedEventArgs)

    ''' <summary>
    ''' UserState lets one handler serving several outstanding GetUserInformation calls tell which
    ''' request finished, since it is the object given when that call started.
    ''' </summary>
    Public Class GetUserInformationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class

    Public Delegate Sub GetUserInformation2CompletedEventHandler(ByVal sender As Object, ByVal e As GetUserInformation2CompletedEventArgs)

    Public Class GetUserInformation2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class

    Public Delegate Sub VarifyStartInvokeCompletedEventHandler(ByVal sender As Object, ByVal e As VarifyStartInvokeCompletedEventArgs)

    Public Class VarifyStartInvokeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class

    Public Delegate Sub NoticeEndInvokeCompletedEventHandler(ByVal sender As Object, ByVal e As NoticeEndInvokeCompletedEventArgs)

    Public Class NoticeEndInvokeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class

    Public Delegate Sub AddUserInfoCompletedEventHandler(ByVal sender As Object, ByVal e As AddUserInfoCompletedEventArgs)

    Public Class AddUserInfoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class

    Public Delegate Sub CheckSpeedChangeCompletedEventHandler(ByVal sender As Object, ByVal e As CheckSpeedChangeCompletedEventArgs)

    Public Class CheckSpeedChangeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class

    Public Delegate Sub SetDCListenerStatusCompletedEventHandler(ByVal sender As Object, ByVal e As SetDCListenerStatusCompletedEventArgs)

    ''' <summary>
    ''' When Error is set, the Protected RaiseExceptionIfNecessary in the base class throws a
    ''' TargetInvocationException wrapping it, so only a derived class can raise the failure that
    ''' way.
    ''' </summary>
    Public Class SetDCListenerStatusCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class

    Public Delegate Sub GetDCListenerStatusCompletedEventHandler(ByVal sender As Object, ByVal e As GetDCListenerStatusCompletedEventArgs)

    Public Class GetDCListenerStatusCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class

    Public Delegate Sub SetSpeedChangeStatusCompletedEventHandler(ByVal sender As Object, ByVal e As SetSpeedChangeStatusCompletedEventArgs)

    Public Class SetSpeedChangeStatusCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class

    Public Delegate Sub GetSpeedChangeStatusCompletedEventHandler(ByVal sender As Object, ByVal e As GetSpeedChangeStatusCompletedEventArgs)

    Public Class GetSpeedChangeStatusCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class

End Namespace
