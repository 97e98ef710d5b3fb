Namespace DCService

    ' The data types and completion callbacks that the PRIVOTEC proxy names in its signatures.
    ' XmlSerializer needs each data class to be Public with a parameterless constructor; the
    ' members are the ones the program reads or writes.

    Public Class CA2Param
    End Class

    ''' <summary>
    ''' Like CA2Param, this and every other class in this namespace except Environ has no members,
    ''' so each serializes as an empty element and keeps none of the child elements received XML
    ''' might carry.
    ''' </summary>
    Public Class CA3Param
    End Class

    Public Class CAParam
    End Class

    ''' <summary>
    ''' COW2Param, COW3Param and COW4Param do not inherit from COWParam or from each other, so code
    ''' written for one of them cannot be handed another.
    ''' </summary>
    Public Class COW2Param
    End Class

    Public Class COW3Param
    End Class

    Public Class COW4Param
    End Class

    Public Class COWParam
    End Class

    Public Class CRParam
    End Class

    Public Class CSLParam
    End Class

    ''' <summary>
    ''' Carries no data; where a signature names DCCommand, only the type itself is checked at
    ''' compile time.
    ''' </summary>
    Public Class DCCommand
    End Class

    Public Class ENNParam
    End Class

    ''' <summary>
    ''' Same four properties as GCService.Environ, without the WSURL of DCAdmin.Environ; the three
    ''' are unrelated types, so an Environ for this service is filled by copying each property
    ''' rather than by reusing another namespace's object.
    ''' </summary>
    Public Class Environ
        ''' <summary>
        ''' UserID and UUID start as Nothing and are omitted from serialized XML until set; nothing
        ''' here checks that they are non-empty.
        ''' </summary>
        Public Property UserID As String
        Public Property UUID As String
        Public Property Host As String
        ''' <summary>
        ''' Port is text, so a value such as "8080" passes through unchanged and nothing here
        ''' confirms that it is numeric.
        ''' </summary>
        Public Property Port As String
    End Class

    ''' <summary>
    ''' GNLParam, GNNParam and GSParam are distinct empty types; a signature naming one cannot be
    ''' satisfied by another.
    ''' </summary>
    Public Class GNLParam
    End Class

    Public Class GNNParam
    End Class

    Public Class GSParam
    End Class

    ''' <summary>
    ''' GeoLoc and Loc are unrelated by inheritance despite the similar names.
    ''' </summary>
    Public Class GeoLoc
    End Class

    Public Class Loc
    End Class

    ''' <summary>
    ''' A separate type from DCAdmin.NWInfo; importing both namespaces makes the bare name NWInfo
    ''' ambiguous, so code that uses both must qualify it.
    ''' </summary>
    Public Class NWInfo
    End Class

    Public Class NodePnt
    End Class

    ''' <summary>
    ''' Param also exists in GCService; the same ambiguity rule applies when both namespaces are
    ''' imported.
    ''' </summary>
    Public Class Param
    End Class

    Public Class Pnt
    End Class

    ''' <summary>
    ''' PntList, RnList and TrdList are plain empty classes rather than collection types, so they
    ''' cannot be enumerated or indexed.
    ''' </summary>
    Public Class PntList
    End Class

    Public Class Rn
    End Class

    Public Class RnList
    End Class

    Public Class RoadInfo
    End Class

    Public Class SSParam
    End Class

    Public Class Trd
    End Class

    Public Class TrdList
    End Class

    ''' <summary>
    ''' Standard event shape, with sender as the raising object and e as the outcome; through
    ''' relaxed delegate conversion, a method whose second parameter is AsyncCompletedEventArgs can
    ''' be attached here and to every other completion event in this file.
    ''' </summary>
    Public Delegate Sub InvokeServiceCompletedEventHandler(ByVal sender As Object, ByVal e As InvokeServiceCompletedEventArgs)

    ''' <summary>
    ''' Error, Cancelled and UserState come from AsyncCompletedEventArgs; check Error and Cancelled
    ''' first, because together they tell whether the call ended normally at all.
    ''' </summary>
    Public Class InvokeServiceCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Friend keeps construction inside this assembly; handlers elsewhere only receive
        ''' instances.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base constructor takes the exception, then the cancellation flag, then the state
            ' object given when the asynchronous call began, and exposes them as Error, Cancelled
            ' and UserState.
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class

    Public Delegate Sub InvokeServiceSeparateCompletedEventHandler(ByVal sender As Object, ByVal e As InvokeServiceSeparateCompletedEventArgs)

    ''' <summary>
    ''' Built identically to InvokeServiceCompletedEventArgs but a separate class, so a handler
    ''' typed for one cannot be attached to the other's event.
    ''' </summary>
    Public Class InvokeServiceSeparateCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class

    Public Delegate Sub GetNearestLinkCompletedEventHandler(ByVal sender As Object, ByVal e As GetNearestLinkCompletedEventArgs)

    ''' <summary>
    ''' When Error is set, the Protected RaiseExceptionIfNecessary in the base class throws a
    ''' TargetInvocationException wrapping it, and when Cancelled is True it throws
    ''' InvalidOperationException; only a derived class can call it.
    ''' </summary>
    Public Class GetNearestLinkCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class

    Public Delegate Sub GetNearestLink2CompletedEventHandler(ByVal sender As Object, ByVal e As GetNearestLink2CompletedEventArgs)

    ''' <summary>
    ''' GetNearestLink2 has its own arguments class, related to GetNearestLinkCompletedEventArgs
    ''' only through the shared base class.
    ''' </summary>
    Public Class GetNearestLink2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class

    Public Delegate Sub GetCensusTrafficAndLinkShapeCompletedEventHandler(ByVal sender As Object, ByVal e As GetCensusTrafficAndLinkShapeCompletedEventArgs)

    Public Class GetCensusTrafficAndLinkShapeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class

    Public Delegate Sub CalcRouteCompletedEventHandler(ByVal sender As Object, ByVal e As CalcRouteCompletedEventArgs)

    ''' <summary>
    ''' UserState is the object passed when CalcRoute was started; with several of those calls
    ''' pending, it is how one handler tells which one finished.
    ''' </summary>
    Public Class CalcRouteCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class

    Public Delegate Sub CalcOptRouteCompletedEventHandler(ByVal sender As Object, ByVal e As CalcOptRouteCompletedEventArgs)

    ''' <summary>
    ''' Several handlers attached to one completion event all receive this same instance, in the
    ''' order they were attached.
    ''' </summary>
    Public Class CalcOptRouteCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class

    Public Delegate Sub CalcAreaCompletedEventHandler(ByVal sender As Object, ByVal e As CalcAreaCompletedEventArgs)

    ''' <summary>
    ''' CalcArea, CalcArea2 and CalcArea3 each get a delegate and arguments class of their own; none
    ''' derives from another, so each event needs its own handler signature unless the handler takes
    ''' the base type.
    ''' </summary>
    Public Class CalcAreaCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class

    Public Delegate Sub CalcArea2CompletedEventHandler(ByVal sender As Object, ByVal e As CalcArea2CompletedEventArgs)

    Public Class CalcArea2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class

    Public Delegate Sub CalcArea3CompletedEventHandler(ByVal sender As Object, ByVal e As CalcArea3CompletedEventArgs)

    Public Class CalcArea3CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class

    Public Delegate Sub CalcOneWayCompletedEventHandler(ByVal sender As Object, ByVal e As CalcOneWayCompletedEventArgs)

    ''' <summary>
    ''' The four CalcOneWay variants are paired the same way as the CalcArea ones: one delegate and
    ''' one arguments class each, with no inheritance between them.
    ''' </summary>
    Public Class CalcOneWayCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class

    Public Delegate Sub CalcOneWay2CompletedEventHandler(ByVal sender As Object, ByVal e As CalcOneWay2CompletedEventArgs)

    Public Class CalcOneWay2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class

    Public Delegate Sub CalcOneWay3CompletedEventHandler(ByVal sender As Object, ByVal e As CalcOneWay3CompletedEventArgs)

    Public Class CalcOneWay3CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class

    Public Delegate Sub CalcOneWay4CompletedEventHandler(ByVal sender As Object, ByVal e As CalcOneWay4CompletedEventArgs)

    Public Class CalcOneWay4CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class

    Public Delegate Sub GetNearestNodeCompletedEventHandler(ByVal sender As Object, ByVal e As GetNearestNodeCompletedEventArgs)

    ''' <summary>
    ''' A handler that finds Cancelled set to True should not treat the call as having produced a
    ''' result.
    ''' </summary>
    Public Class GetNearestNodeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class

    Public Delegate Sub EnumNearNodeCompletedEventHandler(ByVal sender As Object, ByVal e As EnumNearNodeCompletedEventArgs)

    Public Class EnumNearNodeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class

    Public Delegate Sub GetNetworkInfoCompletedEventHandler(ByVal sender As Object, ByVal e As GetNetworkInfoCompletedEventArgs)

    ''' <summary>
    ''' Error is Nothing when GetNetworkInfo completed without an exception.
    ''' </summary>
    Public Class GetNetworkInfoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class

    Public Delegate Sub GetSpeedCompletedEventHandler(ByVal sender As Object, ByVal e As GetSpeedCompletedEventArgs)

    ''' <summary>
    ''' GetSpeed and GetSpeed2, like SetSpeed and SetSpeed2, have unrelated arguments classes built
    ''' the same way.
    ''' </summary>
    Public Class GetSpeedCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class

    Public Delegate Sub GetSpeed2CompletedEventHandler(ByVal sender As Object, ByVal e As GetSpeed2CompletedEventArgs)

    Public Class GetSpeed2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class

    Public Delegate Sub SetSpeedCompletedEventHandler(ByVal sender As Object, ByVal e As SetSpeedCompletedEventArgs)

    Public Class SetSpeedCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class

    Public Delegate Sub SetSpeed2CompletedEventHandler(ByVal sender As Object, ByVal e As SetSpeed2CompletedEventArgs)

    Public Class SetSpeed2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class

    Public Delegate Sub GetListenerProcessInfoCompletedEventHandler(ByVal sender As Object, ByVal e As GetListenerProcessInfoCompletedEventArgs)

    ''' <summary>
    ''' The constructor hands its values straight to the AsyncCompletedEventArgs constructor, as
    ''' every completion class here does.
    ''' </summary>
    Public Class GetListenerProcessInfoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class

    Public Delegate Sub GetDCWSMessageCompletedEventHandler(ByVal sender As Object, ByVal e As GetDCWSMessageCompletedEventArgs)

    Public Class GetDCWSMessageCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class

    Public Delegate Sub GetLinkWithinRectCompletedEventHandler(ByVal sender As Object, ByVal e As GetLinkWithinRectCompletedEventArgs)

    ''' <summary>
    ''' UserState returns the object passed to this constructor, so it is Nothing if the caller
    ''' supplied no state object.
    ''' </summary>
    Public Class GetLinkWithinRectCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class

    Public Delegate Sub CalcStraightLineCompletedEventHandler(ByVal sender As Object, ByVal e As CalcStraightLineCompletedEventArgs)

    ''' <summary>
    ''' The class defines no members of its own; everything a handler can read comes from the
    ''' inherited Error, Cancelled and UserState.
    ''' </summary>
    Public Class CalcStraightLineCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class

    Public Delegate Sub GetRoadKindCompletedEventHandler(ByVal sender As Object, ByVal e As GetRoadKindCompletedEventArgs)

    Public Class GetRoadKindCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class

    Public Delegate Sub GetRoadWidthCodeCompletedEventHandler(ByVal sender As Object, ByVal e As GetRoadWidthCodeCompletedEventArgs)

    Public Class GetRoadWidthCodeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class

    Public Delegate Sub GetRoadInfoAndLinkShapeCompletedEventHandler(ByVal sender As Object, ByVal e As GetRoadInfoAndLinkShapeCompletedEventArgs)

    Public Class GetRoadInfoAndLinkShapeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class

    Public Delegate Sub GetRoadInfoWithinRectCompletedEventHandler(ByVal sender As Object, ByVal e As GetRoadInfoWithinRectCompletedEventArgs)

    ''' <summary>
    ''' GetRoadInfoWithinRect and GetLinkWithinRect have separate completion types, so a handler
    ''' typed for either one cannot serve both events.
    ''' </summary>
    Public Class GetRoadInfoWithinRectCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class

    Public Delegate Sub GetRoadInfoDistanceCompletedEventHandler(ByVal sender As Object, ByVal e As GetRoadInfoDistanceCompletedEventArgs)

    ''' <summary>
    ''' Every delegate in this namespace takes sender As Object and its own arguments class, and
    ''' every arguments class has the same Friend constructor, so a new pair should keep both
    ''' shapes.
    ''' </summary>
    Public Class GetRoadInfoDistanceCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
        End Sub
    End Class

End Namespace
