Namespace GCService

    ' The data types and completion callbacks that the BRAVEVIO proxy names in its signatures.
    ' XmlSerializer needs each data class to be Public with a parameterless constructor; the
    ' members are the ones the program reads or writes.

    Public Class AddressItem
    End Class

    ''' <summary>
    ''' Datum, CoordinateFormat and SearchFlag are plain Integers here, while CalcSettings holds
    ''' Datum and SearchFlag as enums; an enum widens to Integer without a cast in Visual Basic, so
    ''' DatumType.WGS84 becomes 1 and SearchFlagType.Normal becomes 0.
    ''' </summary>
    Public Class CommonParam
        Public Property Datum As Integer
        ''' <summary>
        ''' CalcSettings.CoordinateFormat is already an Integer holding 1, so it can be assigned
        ''' here directly.
        ''' </summary>
        Public Property CoordinateFormat As Integer
        ''' <summary>
        ''' A SearchFlag element missing from deserialized XML leaves 0, which equals
        ''' SearchFlagType.Normal, so absence and an explicit Normal look alike.
        ''' </summary>
        Public Property SearchFlag As Integer
    End Class

    Public Class CreateFullAddressByCodeItem
    End Class

    ''' <summary>
    ''' Same four string properties as DCService.Environ but a separate type; importing both
    ''' namespaces makes the bare name Environ ambiguous, so it must be qualified.
    ''' </summary>
    Public Class Environ
        Public Property UserID As String
        Public Property UUID As String
        Public Property Host As String
        ''' <summary>
        ''' Port is text; nothing here checks that a value such as "8080" is numeric.
        ''' </summary>
        Public Property Port As String
    End Class

    Public Class GeoCommand
    End Class

    Public Class GeoInfo
    End Class

    Public Class GeoItem
    End Class

    Public Class GetNearestAddressItem
    End Class

    Public Class Param
    End Class

    Public Class SearchAddressCodeItem
    End Class

    ''' <summary>
    ''' All four properties are Strings that start as Nothing and are omitted from serialized XML
    ''' while still Nothing.
    ''' </summary>
    Public Class SearchAddressItem
        Public Property SearchAddress As String
        ''' <summary>
        ''' Tag is carried as any text; nothing here constrains its content or length.
        ''' </summary>
        Public Property Tag As String
        ''' <summary>
        ''' Lon and Lat are strings, so a value such as "139.7" is kept as text, and any parsing,
        ''' range check or decimal-separator handling happens outside this class.
        ''' </summary>
        Public Property Lon As String
        Public Property Lat As String
    End Class

    Public Class SearchZipItem
    End Class

    Public Class ZipItem
    End Class

    ''' <summary>
    ''' A method taking sender As Object and e As AsyncCompletedEventArgs can be attached here and
    ''' to every other completion event in this file through relaxed delegate conversion.
    ''' </summary>
    Public Delegate Sub InvokeServiceCompletedEventHandler(ByVal sender As Object, ByVal e As InvokeServiceCompletedEventArgs)

    ''' <summary>
    ''' Error, Cancelled and UserState are inherited; test Error and Cancelled before using the
    ''' result of the call.
    ''' </summary>
    Public Class InvokeServiceCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Friend construction confines creation to this assembly.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base constructor takes the exception, then the cancellation flag, then the
            ' caller's state object.
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class

    Public Delegate Sub InvokeServiceSeparateCompletedEventHandler(ByVal sender As Object, ByVal e As InvokeServiceSeparateCompletedEventArgs)

    Public Class InvokeServiceSeparateCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class

    Public Delegate Sub SearchAddressCompletedEventHandler(ByVal sender As Object, ByVal e As SearchAddressCompletedEventArgs)

    ''' <summary>
    ''' SearchAddress and SearchAddressCode completions have unrelated arguments classes, so a
    ''' handler typed for one does not fit the other's event.
    ''' </summary>
    Public Class SearchAddressCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class

    Public Delegate Sub SearchAddressCodeCompletedEventHandler(ByVal sender As Object, ByVal e As SearchAddressCodeCompletedEventArgs)

    Public Class SearchAddressCodeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class

    Public Delegate Sub CountLowerAddressByCodeCompletedEventHandler(ByVal sender As Object, ByVal e As CountLowerAddressByCodeCompletedEventArgs)

    ''' <summary>
    ''' The Count and Enum operations on lower addresses each have their own completion type;
    ''' UserState tells one handler which of several pending requests finished.
    ''' </summary>
    Public Class CountLowerAddressByCodeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class

    Public Delegate Sub EnumLowerAddressByCodeCompletedEventHandler(ByVal sender As Object, ByVal e As EnumLowerAddressByCodeCompletedEventArgs)

    Public Class EnumLowerAddressByCodeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class

    Public Delegate Sub CreateFullAddressByCodeCompletedEventHandler(ByVal sender As Object, ByVal e As CreateFullAddressByCodeCompletedEventArgs)

    Public Class CreateFullAddressByCodeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class

    Public Delegate Sub GetNearestAddressCompletedEventHandler(ByVal sender As Object, ByVal e As GetNearestAddressCompletedEventArgs)

    Public Class GetNearestAddressCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class

    Public Delegate Sub SearchZipCompletedEventHandler(ByVal sender As Object, ByVal e As SearchZipCompletedEventArgs)

    ''' <summary>
    ''' When Error is set, the base class's Protected RaiseExceptionIfNecessary throws a
    ''' TargetInvocationException wrapping it; only derived code can call that method.
    ''' </summary>
    Public Class SearchZipCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class

    Public Delegate Sub CountAddressByZipCompletedEventHandler(ByVal sender As Object, ByVal e As CountAddressByZipCompletedEventArgs)

    Public Class CountAddressByZipCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class

    Public Delegate Sub EnumAddressByZipCompletedEventHandler(ByVal sender As Object, ByVal e As EnumAddressByZipCompletedEventArgs)

    Public Class EnumAddressByZipCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class

    Public Delegate Sub GetGCWSMessageCompletedEventHandler(ByVal sender As Object, ByVal e As GetGCWSMessageCompletedEventArgs)

    ''' <summary>
    ''' Every arguments class in this namespace has the same Friend constructor, passing the same
    ''' three values to the base class.
    ''' </summary>
    Public Class GetGCWSMessageCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class

End Namespace
