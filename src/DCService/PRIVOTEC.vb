' Wraps a remote SOAP routing and road-network service. A blocking function packs its arguments
' into an object array and hands it, with the operation name, to the base Invoke. It then copies
' the reply array back: slot 0 is the return value and the later slots refill the ByRef arguments
' in declaration order. The Async forms go through InvokeAsync with a per-operation callback,
' created on first use, that turns the base completion data into typed event args. The constructor
' reads the endpoint from application settings. The shadowing Url and UseDefaultCredentials
' properties share a flag that decides whether leaving a localhost endpoint drops default
' credentials.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace DCService
    
    ''' <summary>
    ''' Client proxy for the PRIVOTECSoap binding. Each operation comes as a blocking function plus
    ''' two Async overloads that raise the matching Completed event. The binding name and namespace
    ''' here, and the SOAP action and namespaces on every method, must match the service exactly.
    ''' The namespace qualifies every element in the request and reply.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="PRIVOTECSoap", [Namespace]:="http://distcalc.zalsano.co.jp/DCWS")>  _
    Public Class PRIVOTEC
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Callback handed to InvokeAsync for InvokeService. It stays Nothing until the first async
        ''' call builds it and is then reused. Each OperationCompleted field after it works the same
        ''' way for its own operation, so every async call of one kind finishes in the same
        ''' On...OperationCompleted handler.
        ''' </summary>
        Private InvokeServiceOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Only the async path reads or writes this field, so the blocking InvokeServiceSeparate
        ''' works whether or not it has been set; both InvokeServiceSeparateAsync overloads end up
        ''' using it, because the shorter one forwards to the longer.
        ''' </summary>
        Private InvokeServiceSeparateOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetNearestLinkOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetNearestLink2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetCensusTrafficAndLinkShapeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CalcRouteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CalcOptRouteOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CalcAreaOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CalcArea2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private CalcArea3OperationCompleted As System.Threading.SendOrPostCallback
        
        Private CalcOneWayOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CalcOneWay2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private CalcOneWay3OperationCompleted As System.Threading.SendOrPostCallback
        
        Private CalcOneWay4OperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetNearestNodeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private EnumNearNodeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetNetworkInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetSpeedOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetSpeed2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private SetSpeedOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SetSpeed2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetListenerProcessInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetDCWSMessageOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetLinkWithinRectOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CalcStraightLineOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetRoadKindOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetRoadWidthCodeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetRoadInfoAndLinkShapeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetRoadInfoWithinRectOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetRoadInfoDistanceOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once credentials count as chosen by code rather than inferred from a localhost
        ''' endpoint. While it stays False, the Url setter may switch default credentials off when
        ''' the endpoint moves away from localhost. It starts False as a Boolean default, which the
        ''' first Url assignment in the constructor relies on.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            ' Base construction runs before the endpoint is assigned, so the Url setter below
            ' writes into an initialized protocol object.
            MyBase.New
            ' Goes through the shadowing Url setter, not the base one, so the credential rule is
            ' applied even to this first assignment. The settings value stays the endpoint for
            ' every call on this instance until Url is assigned again; a malformed value makes the
            ' localhost check below throw from the Uri constructor.
            Me.Url = My.MySettings.Default.DcwsSampleSearchAddress_DCService_PRIVOTEC
            ' Only a localhost endpoint on port 1024 or above switches default credentials on
            ' here; any other endpoint leaves the base protocol's credential setting as it was.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' Assigning through Me also sets the flag to True inside the shadowing setter, so
                ' the next line has to come after it to clear the flag again. With the two lines
                ' swapped, the inferred credentials would count as explicit and a later move to a
                ' remote Url would never turn them off.
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local starting endpoint the credential setting is treated as fixed
                ' from the start, so later Url changes never alter UseDefaultCredentials, even
                ' when the endpoint later moves to localhost.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Declared Shadows rather than Overrides, so the credential rule only runs when the proxy
        ''' is reached through a PRIVOTEC-typed reference. Code holding it as SoapHttpClientProtocol
        ''' writes the base Url directly and skips the check.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Default credentials are dropped only when three things hold together: the
                ' current endpoint is local, credentials were inferred rather than set, and the
                ' new endpoint is not local. Example: a proxy built for localhost on port 8080 and
                ' then pointed at a remote host loses them, while a move from port 8080 to
                ' localhost port 9090 keeps them. The check reads MyBase.Url, so it must run
                ' before the assignment below.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly so the flag stays False; going through
                    ' Me.UseDefaultCredentials would mark the choice as explicit as a side effect.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The new address is stored only after the check. Switching from a remote address
                ' back to localhost later does not turn default credentials on again, because only
                ' the constructor ever sets them to True on its own.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any assignment through this property, True or False, pins the choice so that the Url
        ''' setter never changes it afterwards. Like Url, it is bypassed when the proxy is reached
        ''' through a base-typed reference.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' The flag is set after the base write, so even assigning the value already in
                ' place, such as True when it was inferred True, now counts as a deliberate
                ' choice.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        '''<remarks/>
        Public Event InvokeServiceCompleted As InvokeServiceCompletedEventHandler
        
        '''<remarks/>
        Public Event InvokeServiceSeparateCompleted As InvokeServiceSeparateCompletedEventHandler
        
        '''<remarks/>
        Public Event GetNearestLinkCompleted As GetNearestLinkCompletedEventHandler
        
        '''<remarks/>
        Public Event GetNearestLink2Completed As GetNearestLink2CompletedEventHandler
        
        '''<remarks/>
        Public Event GetCensusTrafficAndLinkShapeCompleted As GetCensusTrafficAndLinkShapeCompletedEventHandler
        
        '''<remarks/>
        Public Event CalcRouteCompleted As CalcRouteCompletedEventHandler
        
        '''<remarks/>
        Public Event CalcOptRouteCompleted As CalcOptRouteCompletedEventHandler
        
        '''<remarks/>
        Public Event CalcAreaCompleted As CalcAreaCompletedEventHandler
        
        '''<remarks/>
        Public Event CalcArea2Completed As CalcArea2CompletedEventHandler
        
        '''<remarks/>
        Public Event CalcArea3Completed As CalcArea3CompletedEventHandler
        
        '''<remarks/>
        Public Event CalcOneWayCompleted As CalcOneWayCompletedEventHandler
        
        '''<remarks/>
        Public Event CalcOneWay2Completed As CalcOneWay2CompletedEventHandler
        
        '''<remarks/>
        Public Event CalcOneWay3Completed As CalcOneWay3CompletedEventHandler
        
        '''<remarks/>
        Public Event CalcOneWay4Completed As CalcOneWay4CompletedEventHandler
        
        '''<remarks/>
        Public Event GetNearestNodeCompleted As GetNearestNodeCompletedEventHandler
        
        '''<remarks/>
        Public Event EnumNearNodeCompleted As EnumNearNodeCompletedEventHandler
        
        '''<remarks/>
        Public Event GetNetworkInfoCompleted As GetNetworkInfoCompletedEventHandler
        
        '''<remarks/>
        Public Event GetSpeedCompleted As GetSpeedCompletedEventHandler
        
        '''<remarks/>
        Public Event GetSpeed2Completed As GetSpeed2CompletedEventHandler
        
        '''<remarks/>
        Public Event SetSpeedCompleted As SetSpeedCompletedEventHandler
        
        '''<remarks/>
        Public Event SetSpeed2Completed As SetSpeed2CompletedEventHandler
        
        '''<remarks/>
        Public Event GetListenerProcessInfoCompleted As GetListenerProcessInfoCompletedEventHandler
        
        '''<remarks/>
        Public Event GetDCWSMessageCompleted As GetDCWSMessageCompletedEventHandler
        
        '''<remarks/>
        Public Event GetLinkWithinRectCompleted As GetLinkWithinRectCompletedEventHandler
        
        '''<remarks/>
        Public Event CalcStraightLineCompleted As CalcStraightLineCompletedEventHandler
        
        '''<remarks/>
        Public Event GetRoadKindCompleted As GetRoadKindCompletedEventHandler
        
        '''<remarks/>
        Public Event GetRoadWidthCodeCompleted As GetRoadWidthCodeCompletedEventHandler
        
        '''<remarks/>
        Public Event GetRoadInfoAndLinkShapeCompleted As GetRoadInfoAndLinkShapeCompletedEventHandler
        
        '''<remarks/>
        Public Event GetRoadInfoWithinRectCompleted As GetRoadInfoWithinRectCompletedEventHandler
        
        '''<remarks/>
        Public Event GetRoadInfoDistanceCompleted As GetRoadInfoDistanceCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://distcalc.zalsano.co.jp/DCWS/InvokeService", RequestNamespace:="http://distcalc.zalsano.co.jp/DCWS", ResponseNamespace:="http://distcalc.zalsano.co.jp/DCWS", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function InvokeService(ByRef DistCalc As DCCommand) As Boolean
            ' The operation name string must stay equal to this method's name, because the base
            ' protocol finds the method's SOAP settings by that name. DistCalc goes both ways: its
            ' current contents are serialized into the request, and the service's copy comes back
            ' in slot 1.
            Dim results() As Object = Me.Invoke("InvokeService", New Object() {DistCalc})
            ' Replaces the caller's variable with the object deserialized from the reply rather
            ' than updating the instance passed in. Other references to the old DCCommand
            ' therefore keep the values they had before the call.
            DistCalc = CType(results(1),DCCommand)
            ' Slot 0 holds the Boolean return value. If Invoke throws, for a SOAP fault or a
            ' transport error, this line and the one above never run and DistCalc keeps the
            ' caller's original object.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub InvokeServiceAsync(ByVal DistCalc As DCCommand)
            ' Starts the call with Nothing as its state, so CancelAsync has no distinct object
            ' with which to single this call out.
            Me.InvokeServiceAsync(DistCalc, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub InvokeServiceAsync(ByVal DistCalc As DCCommand, ByVal userState As Object)
            ' Created on the first async InvokeService call and then kept in the field for every
            ' later one on this instance.
            If (Me.InvokeServiceOperationCompleted Is Nothing) Then
                Me.InvokeServiceOperationCompleted = AddressOf Me.OnInvokeServiceOperationCompleted
            End If
            ' Returns without waiting for the reply. The argument is ByVal here, so the DCCommand
            ' sent back by the service never reaches the caller's variable; it can be reached only
            ' through the event args built in OnInvokeServiceOperationCompleted, together with the
            ' userState passed in unchanged.
            Me.InvokeAsync("InvokeService", New Object() {DistCalc}, Me.InvokeServiceOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Run by the base protocol through the SendOrPostCallback when the async call ends,
        ''' whether it succeeded, failed or was cancelled. arg is the base InvokeCompletedEventArgs,
        ''' and its Results array uses the same slot layout as InvokeService.
        ''' </summary>
        Private Sub OnInvokeServiceOperationCompleted(ByVal arg As Object)
            ' InvokeServiceCompletedEvent is the hidden delegate field behind the event. With no
            ' subscriber, the reply, any error and the cancel flag are all dropped without notice.
            If (Not (Me.InvokeServiceCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are passed on unchanged; reading and
                ' converting the slots is left to the event args class.
                RaiseEvent InvokeServiceCompleted(Me, New InvokeServiceCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://distcalc.zalsano.co.jp/DCWS/InvokeServiceSeparate", RequestNamespace:="http://distcalc.zalsano.co.jp/DCWS", ResponseNamespace:="http://distcalc.zalsano.co.jp/DCWS", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function InvokeServiceSeparate(ByVal inCommand As String, ByVal inEnviron As Environ, ByVal inParam As Param, <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> ByVal inLocs() As Loc, ByRef outResultMessage As String, ByRef outParam As Param, <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> ByRef outLocs() As Loc, <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> ByRef outPnts() As Pnt, <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> ByRef outRns() As Rn, <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> ByRef outTrds() As Trd, ByRef outNWInfo As NWInfo) As Boolean
            ' The array keeps declaration order: four inputs, then the seven ByRef outputs, whose
            ' current values are sent as well, giving eleven elements. In a wrapped literal
            ' request the element names come from the parameter names, so renaming a parameter
            ' changes the message the service receives.
            Dim results() As Object = Me.Invoke("InvokeServiceSeparate", New Object() {inCommand, inEnviron, inParam, inLocs, outResultMessage, outParam, outLocs, outPnts, outRns, outTrds, outNWInfo})
            ' The reply leaves out the four ByVal inputs, so it holds eight slots: 0 is the
            ' Boolean, 1 is outResultMessage, 2 outParam, 3 outLocs, 4 outPnts, 5 outRns, 6
            ' outTrds and 7 outNWInfo. Inserting a ByRef parameter anywhere shifts every later
            ' index.
            outResultMessage = CType(results(1),String)
            outParam = CType(results(2),Param)
            ' With IsNullable False on the array items, Nothing entries in the arrays sent are
            ' left out of the XML instead of being written as nil items, so the service can see
            ' fewer items than the array holds.
            outLocs = CType(results(3),Loc())
            outPnts = CType(results(4),Pnt())
            outRns = CType(results(5),Rn())
            outTrds = CType(results(6),Trd())
            ' Each output is overwritten from the reply even where the caller passed a value in. A
            ' reply without an element gives Nothing in its slot, which then replaces the caller's
            ' object.
            outNWInfo = CType(results(7),NWInfo)
            ' The Boolean is read last, after the seven outputs are copied, so the caller's
            ' variables are already updated whatever it says.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub InvokeServiceSeparateAsync(ByVal inCommand As String, ByVal inEnviron As Environ, ByVal inParam As Param, ByVal inLocs() As Loc, ByVal outResultMessage As String, ByVal outParam As Param, ByVal outLocs() As Loc, ByVal outPnts() As Pnt, ByVal outRns() As Rn, ByVal outTrds() As Trd, ByVal outNWInfo As NWInfo)
            ' All eleven values arrive ByVal here. The output values still go into the request,
            ' but what the service returns for them reaches the caller only through the
            ' InvokeServiceSeparateCompleted event.
            Me.InvokeServiceSeparateAsync(inCommand, inEnviron, inParam, inLocs, outResultMessage, outParam, outLocs, outPnts, outRns, outTrds, outNWInfo, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub InvokeServiceSeparateAsync(ByVal inCommand As String, ByVal inEnviron As Environ, ByVal inParam As Param, ByVal inLocs() As Loc, ByVal outResultMessage As String, ByVal outParam As Param, ByVal outLocs() As Loc, ByVal outPnts() As Pnt, ByVal outRns() As Rn, ByVal outTrds() As Trd, ByVal outNWInfo As NWInfo, ByVal userState As Object)
            If (Me.InvokeServiceSeparateOperationCompleted Is Nothing) Then
                Me.InvokeServiceSeparateOperationCompleted = AddressOf Me.OnInvokeServiceSeparateOperationCompleted
            End If
            ' Keeps the same eleven-element order as the blocking call, because the base protocol
            ' pairs the array with this operation's parameters by position, not by name.
            Me.InvokeAsync("InvokeServiceSeparate", New Object() {inCommand, inEnviron, inParam, inLocs, outResultMessage, outParam, outLocs, outPnts, outRns, outTrds, outNWInfo}, Me.InvokeServiceSeparateOperationCompleted, userState)
        End Sub
        
        Private Sub OnInvokeServiceSeparateOperationCompleted(ByVal arg As Object)
            If (Not (Me.InvokeServiceSeparateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event args receive the eight-slot reply, laid out as in
                ' InvokeServiceSeparate, plus the caller's userState.
                RaiseEvent InvokeServiceSeparateCompleted(Me, New InvokeServiceSeparateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://distcalc.zalsano.co.jp/DCWS/GetNearestLink", RequestNamespace:="http://distcalc.zalsano.co.jp/DCWS", ResponseNamespace:="http://distcalc.zalsano.co.jp/DCWS", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetNearestLink(ByVal Env As Environ, ByVal Datum As Integer, ByVal CoordinateFormat As Integer, ByVal Lon As String, ByVal Lat As String, ByVal Range As Integer, ByVal NotUseHiway As Integer, ByRef LinkCode As String) As Integer
            ' Longitude and latitude travel as strings and are sent exactly as given, with Datum,
            ' CoordinateFormat, Range and NotUseHiway as plain integers. The proxy neither checks
            ' nor converts any of them. LinkCode is in-out, so its current value is sent too.
            Dim results() As Object = Me.Invoke("GetNearestLink", New Object() {Env, Datum, CoordinateFormat, Lon, Lat, Range, NotUseHiway, LinkCode})
            ' The reply has two slots: slot 1 is LinkCode, the only ByRef argument, and the six
            ' ByVal inputs have none.
            LinkCode = CType(results(1),String)
            ' The Integer is returned exactly as the service sent it. The proxy gives no meaning
            ' to its values and throws for none of them; only a SOAP fault or a transport error
            ' throws, from Invoke.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetNearestLinkAsync(ByVal Env As Environ, ByVal Datum As Integer, ByVal CoordinateFormat As Integer, ByVal Lon As String, ByVal Lat As String, ByVal Range As Integer, ByVal NotUseHiway As Integer, ByVal LinkCode As String)
            ' Passes Nothing as the state. Any LinkCode given here is only sent to the service and
            ' is never filled in.
            Me.GetNearestLinkAsync(Env, Datum, CoordinateFormat, Lon, Lat, Range, NotUseHiway, LinkCode, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetNearestLinkAsync(ByVal Env As Environ, ByVal Datum As Integer, ByVal CoordinateFormat As Integer, ByVal Lon As String, ByVal Lat As String, ByVal Range As Integer, ByVal NotUseHiway As Integer, ByVal LinkCode As String, ByVal userState As Object)
            If (Me.GetNearestLinkOperationCompleted Is Nothing) Then
                Me.GetNearestLinkOperationCompleted = AddressOf Me.OnGetNearestLinkOperationCompleted
            End If
            ' LinkCode is ByVal in the async form, so the code the service returns is not written
            ' back to any caller variable.
            Me.InvokeAsync("GetNearestLink", New Object() {Env, Datum, CoordinateFormat, Lon, Lat, Range, NotUseHiway, LinkCode}, Me.GetNearestLinkOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetNearestLinkOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetNearestLinkCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The two-slot reply, status then LinkCode, is handed to
                ' GetNearestLinkCompletedEventArgs together with any error.
                RaiseEvent GetNearestLinkCompleted(Me, New GetNearestLinkCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://distcalc.zalsano.co.jp/DCWS/GetNearestLink2", RequestNamespace:="http://distcalc.zalsano.co.jp/DCWS", ResponseNamespace:="http://distcalc.zalsano.co.jp/DCWS", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetNearestLink2(ByVal Env As Environ, ByVal GNLParam As GNLParam, ByRef LinkCode As String, ByRef NWInfo As NWInfo) As Integer
            ' Replaces the six loose search arguments of GetNearestLink with a single GNLParam
            ' object and adds NWInfo as a second in-out value. Both LinkCode and NWInfo are
            ' serialized into the request as well.
            Dim results() As Object = Me.Invoke("GetNearestLink2", New Object() {Env, GNLParam, LinkCode, NWInfo})
            ' The reply holds three slots: 0 the status, 1 LinkCode and 2 NWInfo. The reads below
            ' follow that order.
            LinkCode = CType(results(1),String)
            ' The caller's NWInfo variable is replaced by the deserialized object, so a reference
            ' to the instance passed in does not see the returned network information.
            NWInfo = CType(results(2),NWInfo)
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetNearestLink2Async(ByVal Env As Environ, ByVal GNLParam As GNLParam, ByVal LinkCode As String, ByVal NWInfo As NWInfo)
            Me.GetNearestLink2Async(Env, GNLParam, LinkCode, NWInfo, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetNearestLink2Async(ByVal Env As Environ, ByVal GNLParam As GNLParam, ByVal LinkCode As String, ByVal NWInfo As NWInfo, ByVal userState As Object)
            If (Me.GetNearestLink2OperationCompleted Is Nothing) Then
                Me.GetNearestLink2OperationCompleted = AddressOf Me.OnGetNearestLink2OperationCompleted
            End If
            ' The four-element request matches the blocking form. The NWInfo given here is sent,
            ' but the one the service returns stays inside the completion data.
            Me.InvokeAsync("GetNearestLink2", New Object() {Env, GNLParam, LinkCode, NWInfo}, Me.GetNearestLink2OperationCompleted, userState)
        End Sub
        
        Private Sub OnGetNearestLink2OperationCompleted(ByVal arg As Object)
            If (Not (Me.GetNearestLink2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event args receive the three-slot array: status, LinkCode, NWInfo.
                RaiseEvent GetNearestLink2Completed(Me, New GetNearestLink2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://distcalc.zalsano.co.jp/DCWS/GetCensusTrafficAndLinkShape", RequestNamespace:="http://distcalc.zalsano.co.jp/DCWS", ResponseNamespace:="http://distcalc.zalsano.co.jp/DCWS", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCensusTrafficAndLinkShape(ByVal Env As Environ, ByVal LinkCode As String, ByVal Datum As Integer, ByVal CoordinateFormat As Integer, ByRef CensusTraffic As Integer, <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> ByRef LinkShape() As Pnt) As Integer
            ' CensusTraffic is a ByRef Integer, so its current value is sent even though the reply
            ' overwrites it. LinkShape is sent as well, so passing Nothing keeps the request small
            ' when only the shape coming back is wanted.
            Dim results() As Object = Me.Invoke("GetCensusTrafficAndLinkShape", New Object() {Env, LinkCode, Datum, CoordinateFormat, CensusTraffic, LinkShape})
            ' Reply slots: 1 CensusTraffic and 2 LinkShape, after the status in slot 0. The four
            ' ByVal inputs take no slots.
            CensusTraffic = CType(results(1),Integer)
            ' LinkShape becomes the reply's Pnt array, which need not have the length of the array
            ' passed in and can be Nothing if the reply has no shape element.
            LinkShape = CType(results(2),Pnt())
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetCensusTrafficAndLinkShapeAsync(ByVal Env As Environ, ByVal LinkCode As String, ByVal Datum As Integer, ByVal CoordinateFormat As Integer, ByVal CensusTraffic As Integer, ByVal LinkShape() As Pnt)
            Me.GetCensusTrafficAndLinkShapeAsync(Env, LinkCode, Datum, CoordinateFormat, CensusTraffic, LinkShape, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetCensusTrafficAndLinkShapeAsync(ByVal Env As Environ, ByVal LinkCode As String, ByVal Datum As Integer, ByVal CoordinateFormat As Integer, ByVal CensusTraffic As Integer, ByVal LinkShape() As Pnt, ByVal userState As Object)
            If (Me.GetCensusTrafficAndLinkShapeOperationCompleted Is Nothing) Then
                Me.GetCensusTrafficAndLinkShapeOperationCompleted = AddressOf Me.OnGetCensusTrafficAndLinkShapeOperationCompleted
            End If
            ' The six-element request mirrors the blocking call, including the placeholder
            ' CensusTraffic and LinkShape values.
            Me.InvokeAsync("GetCensusTrafficAndLinkShape", New Object() {Env, LinkCode, Datum, CoordinateFormat, CensusTraffic, LinkShape}, Me.GetCensusTrafficAndLinkShapeOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetCensusTrafficAndLinkShapeOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetCensusTrafficAndLinkShapeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The three-slot reply (status, CensusTraffic, LinkShape) goes to the event args.
                RaiseEvent GetCensusTrafficAndLinkShapeCompleted(Me, New GetCensusTrafficAndLinkShapeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://distcalc.zalsano.co.jp/DCWS/CalcRoute", RequestNamespace:="http://distcalc.zalsano.co.jp/DCWS", ResponseNamespace:="http://distcalc.zalsano.co.jp/DCWS", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CalcRoute(ByVal Environ As Environ, ByVal CRParam As CRParam, <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> ByRef Locs() As Loc, <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> ByRef Pnts() As Pnt, <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> ByRef Rns() As Rn, <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> ByRef Trds() As Trd, ByRef NWInfo As NWInfo) As Integer
            ' Locs, Pnts, Rns, Trds and NWInfo are all ByRef, so each array the caller passes is
            ' serialized into the request as well as being replaced from the reply. Arrays left
            ' over from an earlier route are sent again unless they are cleared first.
            Dim results() As Object = Me.Invoke("CalcRoute", New Object() {Environ, CRParam, Locs, Pnts, Rns, Trds, NWInfo})
            ' Reply layout with six slots: 0 status, 1 Locs, 2 Pnts, 3 Rns, 4 Trds, 5 NWInfo,
            ' which is the ByRef order after the two ByVal inputs Environ and CRParam.
            Locs = CType(results(1),Loc())
            Pnts = CType(results(2),Pnt())
            Rns = CType(results(3),Rn())
            Trds = CType(results(4),Trd())
            NWInfo = CType(results(5),NWInfo)
            ' The status is returned after all five outputs are copied, so they are already
            ' overwritten, possibly with Nothing, even when the status is not the value the caller
            ' hoped for.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CalcRouteAsync(ByVal Environ As Environ, ByVal CRParam As CRParam, ByVal Locs() As Loc, ByVal Pnts() As Pnt, ByVal Rns() As Rn, ByVal Trds() As Trd, ByVal NWInfo As NWInfo)
            Me.CalcRouteAsync(Environ, CRParam, Locs, Pnts, Rns, Trds, NWInfo, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CalcRouteAsync(ByVal Environ As Environ, ByVal CRParam As CRParam, ByVal Locs() As Loc, ByVal Pnts() As Pnt, ByVal Rns() As Rn, ByVal Trds() As Trd, ByVal NWInfo As NWInfo, ByVal userState As Object)
            If (Me.CalcRouteOperationCompleted Is Nothing) Then
                Me.CalcRouteOperationCompleted = AddressOf Me.OnCalcRouteOperationCompleted
            End If
            ' Same seven-element order as CalcRoute. The route data comes back only through
            ' CalcRouteCompleted, since these arguments are ByVal.
            Me.InvokeAsync("CalcRoute", New Object() {Environ, CRParam, Locs, Pnts, Rns, Trds, NWInfo}, Me.CalcRouteOperationCompleted, userState)
        End Sub
        
        Private Sub OnCalcRouteOperationCompleted(ByVal arg As Object)
            If (Not (Me.CalcRouteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event args receive the six-slot route reply described for CalcRoute.
                RaiseEvent CalcRouteCompleted(Me, New CalcRouteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://distcalc.zalsano.co.jp/DCWS/CalcOptRoute", RequestNamespace:="http://distcalc.zalsano.co.jp/DCWS", ResponseNamespace:="http://distcalc.zalsano.co.jp/DCWS", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CalcOptRoute(ByVal Environ As Environ, ByVal CRParam As CRParam, <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> ByRef Locs() As Loc, <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> ByRef Pnts() As Pnt, <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> ByRef Rns() As Rn, <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> ByRef Trds() As Trd, ByRef NWInfo As NWInfo) As Integer
            ' Same parameter list and six-slot reply layout as CalcRoute; only the operation name
            ' and SOAP action differ. A caller can therefore move between the two without changing
            ' its arguments or how it reads the results.
            Dim results() As Object = Me.Invoke("CalcOptRoute", New Object() {Environ, CRParam, Locs, Pnts, Rns, Trds, NWInfo})
            Locs = CType(results(1),Loc())
            Pnts = CType(results(2),Pnt())
            Rns = CType(results(3),Rn())
            Trds = CType(results(4),Trd())
            NWInfo = CType(results(5),NWInfo)
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CalcOptRouteAsync(ByVal Environ As Environ, ByVal CRParam As CRParam, ByVal Locs() As Loc, ByVal Pnts() As Pnt, ByVal Rns() As Rn, ByVal Trds() As Trd, ByVal NWInfo As NWInfo)
            Me.CalcOptRouteAsync(Environ, CRParam, Locs, Pnts, Rns, Trds, NWInfo, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CalcOptRouteAsync(ByVal Environ As Environ, ByVal CRParam As CRParam, ByVal Locs() As Loc, ByVal Pnts() As Pnt, ByVal Rns() As Rn, ByVal Trds() As Trd, ByVal NWInfo As NWInfo, ByVal userState As Object)
            If (Me.CalcOptRouteOperationCompleted Is Nothing) Then
                Me.CalcOptRouteOperationCompleted = AddressOf Me.OnCalcOptRouteOperationCompleted
            End If
            ' The request array lines up with CalcOptRoute's parameters position by position, just
            ' as in the route call above.
            Me.InvokeAsync("CalcOptRoute", New Object() {Environ, CRParam, Locs, Pnts, Rns, Trds, NWInfo}, Me.CalcOptRouteOperationCompleted, userState)
        End Sub
        
        Private Sub OnCalcOptRouteOperationCompleted(ByVal arg As Object)
            If (Not (Me.CalcOptRouteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event args receive the six-slot reply, laid out as for CalcRoute.
                RaiseEvent CalcOptRouteCompleted(Me, New CalcOptRouteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://distcalc.zalsano.co.jp/DCWS/CalcArea", RequestNamespace:="http://distcalc.zalsano.co.jp/DCWS", ResponseNamespace:="http://distcalc.zalsano.co.jp/DCWS", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CalcArea(ByVal Environ As Environ, ByVal CAParam As CAParam, <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> ByRef Pnts() As Pnt, ByRef NWInfo As NWInfo) As Integer
            ' CAParam is ByVal, while CalcArea2 and CalcArea3 take their parameter objects ByRef
            ' and get them back in slot 1. Here the reply holds three slots: status, Pnts and
            ' NWInfo.
            Dim results() As Object = Me.Invoke("CalcArea", New Object() {Environ, CAParam, Pnts, NWInfo})
            Pnts = CType(results(1),Pnt())
            NWInfo = CType(results(2),NWInfo)
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CalcAreaAsync(ByVal Environ As Environ, ByVal CAParam As CAParam, ByVal Pnts() As Pnt, ByVal NWInfo As NWInfo)
            Me.CalcAreaAsync(Environ, CAParam, Pnts, NWInfo, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CalcAreaAsync(ByVal Environ As Environ, ByVal CAParam As CAParam, ByVal Pnts() As Pnt, ByVal NWInfo As NWInfo, ByVal userState As Object)
            If (Me.CalcAreaOperationCompleted Is Nothing) Then
                Me.CalcAreaOperationCompleted = AddressOf Me.OnCalcAreaOperationCompleted
            End If
            ' Four-element request in the same order as CalcArea: Environ, CAParam, Pnts, NWInfo.
            Me.InvokeAsync("CalcArea", New Object() {Environ, CAParam, Pnts, NWInfo}, Me.CalcAreaOperationCompleted, userState)
        End Sub
        
        Private Sub OnCalcAreaOperationCompleted(ByVal arg As Object)
            If (Not (Me.CalcAreaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The three-slot reply goes to CalcAreaCompletedEventArgs.
                RaiseEvent CalcAreaCompleted(Me, New CalcAreaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://distcalc.zalsano.co.jp/DCWS/CalcArea2", RequestNamespace:="http://distcalc.zalsano.co.jp/DCWS", ResponseNamespace:="http://distcalc.zalsano.co.jp/DCWS", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CalcArea2(ByVal Environ As Environ, ByRef CA2Param As CA2Param, <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> ByRef Pnts() As Pnt, ByRef NWInfo As NWInfo) As Integer
            ' CA2Param is ByRef, so it is both sent and returned. The reply therefore has four
            ' slots: 0 status, 1 CA2Param, 2 Pnts, 3 NWInfo.
            Dim results() As Object = Me.Invoke("CalcArea2", New Object() {Environ, CA2Param, Pnts, NWInfo})
            ' The caller's variable then refers to the parameter object sent back by the service,
            ' not the one it built. Keep a separate reference if the original settings are needed
            ' for another call.
            CA2Param = CType(results(1),CA2Param)
            Pnts = CType(results(2),Pnt())
            NWInfo = CType(results(3),NWInfo)
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CalcArea2Async(ByVal Environ As Environ, ByVal CA2Param As CA2Param, ByVal Pnts() As Pnt, ByVal NWInfo As NWInfo)
            Me.CalcArea2Async(Environ, CA2Param, Pnts, NWInfo, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CalcArea2Async(ByVal Environ As Environ, ByVal CA2Param As CA2Param, ByVal Pnts() As Pnt, ByVal NWInfo As NWInfo, ByVal userState As Object)
            If (Me.CalcArea2OperationCompleted Is Nothing) Then
                Me.CalcArea2OperationCompleted = AddressOf Me.OnCalcArea2OperationCompleted
            End If
            ' Because CA2Param is ByVal in this form, the caller's parameter object is not
            ' replaced; the returned one appears only in the four-slot completion data.
            Me.InvokeAsync("CalcArea2", New Object() {Environ, CA2Param, Pnts, NWInfo}, Me.CalcArea2OperationCompleted, userState)
        End Sub
        
        Private Sub OnCalcArea2OperationCompleted(ByVal arg As Object)
            If (Not (Me.CalcArea2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CalcArea2Completed(Me, New CalcArea2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://distcalc.zalsano.co.jp/DCWS/CalcArea3", RequestNamespace:="http://distcalc.zalsano.co.jp/DCWS", ResponseNamespace:="http://distcalc.zalsano.co.jp/DCWS", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CalcArea3(ByVal Environ As Environ, ByRef CA3Param As CA3Param, <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> ByRef Pnts() As Pnt, ByRef NWInfo As NWInfo) As Integer
            ' Same four-slot pattern as CalcArea2, with CA3Param in slot 1 taking the place of
            ' CA2Param.
            Dim results() As Object = Me.Invoke("CalcArea3", New Object() {Environ, CA3Param, Pnts, NWInfo})
            ' As in CalcArea2, this replaces the caller's CA3Param object with the deserialized
            ' reply object.
            CA3Param = CType(results(1),CA3Param)
            Pnts = CType(results(2),Pnt())
            NWInfo = CType(results(3),NWInfo)
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CalcArea3Async(ByVal Environ As Environ, ByVal CA3Param As CA3Param, ByVal Pnts() As Pnt, ByVal NWInfo As NWInfo)
            Me.CalcArea3Async(Environ, CA3Param, Pnts, NWInfo, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CalcArea3Async(ByVal Environ As Environ, ByVal CA3Param As CA3Param, ByVal Pnts() As Pnt, ByVal NWInfo As NWInfo, ByVal userState As Object)
            If (Me.CalcArea3OperationCompleted Is Nothing) Then
                Me.CalcArea3OperationCompleted = AddressOf Me.OnCalcArea3OperationCompleted
            End If
            ' Four-element request: Environ, CA3Param, Pnts, NWInfo. None of them is written back
            ' in the async form.
            Me.InvokeAsync("CalcArea3", New Object() {Environ, CA3Param, Pnts, NWInfo}, Me.CalcArea3OperationCompleted, userState)
        End Sub
        
        Private Sub OnCalcArea3OperationCompleted(ByVal arg As Object)
            If (Not (Me.CalcArea3CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CalcArea3Completed(Me, New CalcArea3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://distcalc.zalsano.co.jp/DCWS/CalcOneWay", RequestNamespace:="http://distcalc.zalsano.co.jp/DCWS", ResponseNamespace:="http://distcalc.zalsano.co.jp/DCWS", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CalcOneWay(ByVal Environ As Environ, ByVal COWParam As COWParam, <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> ByRef GeoLocs() As GeoLoc, ByRef NWInfo As NWInfo) As Integer
            ' GeoLocs is in-out: the array passed is sent and then replaced from slot 1, and
            ' NWInfo comes from slot 2, giving a three-slot reply.
            Dim results() As Object = Me.Invoke("CalcOneWay", New Object() {Environ, COWParam, GeoLocs, NWInfo})
            GeoLocs = CType(results(1),GeoLoc())
            NWInfo = CType(results(2),NWInfo)
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CalcOneWayAsync(ByVal Environ As Environ, ByVal COWParam As COWParam, ByVal GeoLocs() As GeoLoc, ByVal NWInfo As NWInfo)
            Me.CalcOneWayAsync(Environ, COWParam, GeoLocs, NWInfo, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CalcOneWayAsync(ByVal Environ As Environ, ByVal COWParam As COWParam, ByVal GeoLocs() As GeoLoc, ByVal NWInfo As NWInfo, ByVal userState As Object)
            If (Me.CalcOneWayOperationCompleted Is Nothing) Then
                Me.CalcOneWayOperationCompleted = AddressOf Me.OnCalcOneWayOperationCompleted
            End If
            ' The GeoLoc array given here is sent, and the array the service returns is available
            ' only through CalcOneWayCompleted.
            Me.InvokeAsync("CalcOneWay", New Object() {Environ, COWParam, GeoLocs, NWInfo}, Me.CalcOneWayOperationCompleted, userState)
        End Sub
        
        Private Sub OnCalcOneWayOperationCompleted(ByVal arg As Object)
            If (Not (Me.CalcOneWayCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CalcOneWayCompleted(Me, New CalcOneWayCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://distcalc.zalsano.co.jp/DCWS/CalcOneWay2", RequestNamespace:="http://distcalc.zalsano.co.jp/DCWS", ResponseNamespace:="http://distcalc.zalsano.co.jp/DCWS", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CalcOneWay2(ByVal Environ As Environ, ByVal COWParam As COW2Param, <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> ByRef GeoLocs() As GeoLoc, ByRef NWInfo As NWInfo) As Integer
            ' The second parameter is named COWParam but typed COW2Param. The wrapped request
            ' takes element names from parameter names, so the element is still called COWParam,
            ' and renaming the parameter to match its type would change the message.
            Dim results() As Object = Me.Invoke("CalcOneWay2", New Object() {Environ, COWParam, GeoLocs, NWInfo})
            ' Reply layout is the same as CalcOneWay: status, GeoLocs, NWInfo.
            GeoLocs = CType(results(1),GeoLoc())
            NWInfo = CType(results(2),NWInfo)
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CalcOneWay2Async(ByVal Environ As Environ, ByVal COWParam As COW2Param, ByVal GeoLocs() As GeoLoc, ByVal NWInfo As NWInfo)
            Me.CalcOneWay2Async(Environ, COWParam, GeoLocs, NWInfo, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CalcOneWay2Async(ByVal Environ As Environ, ByVal COWParam As COW2Param, ByVal GeoLocs() As GeoLoc, ByVal NWInfo As NWInfo, ByVal userState As Object)
            If (Me.CalcOneWay2OperationCompleted Is Nothing) Then
                Me.CalcOneWay2OperationCompleted = AddressOf Me.OnCalcOneWay2OperationCompleted
            End If
            ' The async form keeps the COWParam name as well, so both forms send the same element.
            Me.InvokeAsync("CalcOneWay2", New Object() {Environ, COWParam, GeoLocs, NWInfo}, Me.CalcOneWay2OperationCompleted, userState)
        End Sub
        
        Private Sub OnCalcOneWay2OperationCompleted(ByVal arg As Object)
            If (Not (Me.CalcOneWay2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CalcOneWay2Completed(Me, New CalcOneWay2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://distcalc.zalsano.co.jp/DCWS/CalcOneWay3", RequestNamespace:="http://distcalc.zalsano.co.jp/DCWS", ResponseNamespace:="http://distcalc.zalsano.co.jp/DCWS", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CalcOneWay3(ByVal Environ As Environ, ByVal COW3Param As COW3Param, <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> ByRef Locs() As Loc, ByRef NWInfo As NWInfo) As Integer
            ' Returns Loc entries where the first two CalcOneWay operations return GeoLoc. The
            ' reply has three slots: status, Locs and NWInfo.
            Dim results() As Object = Me.Invoke("CalcOneWay3", New Object() {Environ, COW3Param, Locs, NWInfo})
            Locs = CType(results(1),Loc())
            NWInfo = CType(results(2),NWInfo)
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CalcOneWay3Async(ByVal Environ As Environ, ByVal COW3Param As COW3Param, ByVal Locs() As Loc, ByVal NWInfo As NWInfo)
            Me.CalcOneWay3Async(Environ, COW3Param, Locs, NWInfo, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CalcOneWay3Async(ByVal Environ As Environ, ByVal COW3Param As COW3Param, ByVal Locs() As Loc, ByVal NWInfo As NWInfo, ByVal userState As Object)
            If (Me.CalcOneWay3OperationCompleted Is Nothing) Then
                Me.CalcOneWay3OperationCompleted = AddressOf Me.OnCalcOneWay3OperationCompleted
            End If
            ' Four-element request in the blocking order: Environ, COW3Param, Locs, NWInfo.
            Me.InvokeAsync("CalcOneWay3", New Object() {Environ, COW3Param, Locs, NWInfo}, Me.CalcOneWay3OperationCompleted, userState)
        End Sub
        
        Private Sub OnCalcOneWay3OperationCompleted(ByVal arg As Object)
            If (Not (Me.CalcOneWay3CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CalcOneWay3Completed(Me, New CalcOneWay3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://distcalc.zalsano.co.jp/DCWS/CalcOneWay4", RequestNamespace:="http://distcalc.zalsano.co.jp/DCWS", ResponseNamespace:="http://distcalc.zalsano.co.jp/DCWS", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CalcOneWay4(ByVal Environ As Environ, ByVal COW4Param As COW4Param, <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> ByRef Locs() As Loc, <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> ByRef PntList() As PntList, <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> ByRef RnList() As RnList, <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> ByRef TrdList() As TrdList, ByRef NWInfo As NWInfo) As Integer
            ' Takes arrays of PntList, RnList and TrdList where CalcRoute takes Pnt, Rn and Trd.
            ' Each parameter shares its type's name, and that name also becomes its element name
            ' in the request.
            Dim results() As Object = Me.Invoke("CalcOneWay4", New Object() {Environ, COW4Param, Locs, PntList, RnList, TrdList, NWInfo})
            ' Six-slot reply: 0 status, 1 Locs, 2 PntList, 3 RnList, 4 TrdList, 5 NWInfo. The
            ' types differ from CalcRoute's, so the casts cannot be copied from there unchanged.
            Locs = CType(results(1),Loc())
            PntList = CType(results(2),PntList())
            RnList = CType(results(3),RnList())
            TrdList = CType(results(4),TrdList())
            NWInfo = CType(results(5),NWInfo)
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CalcOneWay4Async(ByVal Environ As Environ, ByVal COW4Param As COW4Param, ByVal Locs() As Loc, ByVal PntList() As PntList, ByVal RnList() As RnList, ByVal TrdList() As TrdList, ByVal NWInfo As NWInfo)
            Me.CalcOneWay4Async(Environ, COW4Param, Locs, PntList, RnList, TrdList, NWInfo, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CalcOneWay4Async(ByVal Environ As Environ, ByVal COW4Param As COW4Param, ByVal Locs() As Loc, ByVal PntList() As PntList, ByVal RnList() As RnList, ByVal TrdList() As TrdList, ByVal NWInfo As NWInfo, ByVal userState As Object)
            If (Me.CalcOneWay4OperationCompleted Is Nothing) Then
                Me.CalcOneWay4OperationCompleted = AddressOf Me.OnCalcOneWay4OperationCompleted
            End If
            ' The seven-element request keeps the blocking order. The four output arrays passed
            ' here are sent but never refilled.
            Me.InvokeAsync("CalcOneWay4", New Object() {Environ, COW4Param, Locs, PntList, RnList, TrdList, NWInfo}, Me.CalcOneWay4OperationCompleted, userState)
        End Sub
        
        Private Sub OnCalcOneWay4OperationCompleted(ByVal arg As Object)
            If (Not (Me.CalcOneWay4CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event args receive the six-slot reply built from the list types.
                RaiseEvent CalcOneWay4Completed(Me, New CalcOneWay4CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://distcalc.zalsano.co.jp/DCWS/GetNearestNode", RequestNamespace:="http://distcalc.zalsano.co.jp/DCWS", ResponseNamespace:="http://distcalc.zalsano.co.jp/DCWS", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetNearestNode(ByVal Environ As Environ, ByVal GNNParam As GNNParam, <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> ByRef Locs() As Loc, ByRef NWInfo As NWInfo) As Integer
            ' Three-slot reply: status, Locs, NWInfo. The Locs array passed in is also sent, since
            ' it is ByRef.
            Dim results() As Object = Me.Invoke("GetNearestNode", New Object() {Environ, GNNParam, Locs, NWInfo})
            Locs = CType(results(1),Loc())
            NWInfo = CType(results(2),NWInfo)
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetNearestNodeAsync(ByVal Environ As Environ, ByVal GNNParam As GNNParam, ByVal Locs() As Loc, ByVal NWInfo As NWInfo)
            Me.GetNearestNodeAsync(Environ, GNNParam, Locs, NWInfo, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetNearestNodeAsync(ByVal Environ As Environ, ByVal GNNParam As GNNParam, ByVal Locs() As Loc, ByVal NWInfo As NWInfo, ByVal userState As Object)
            If (Me.GetNearestNodeOperationCompleted Is Nothing) Then
                Me.GetNearestNodeOperationCompleted = AddressOf Me.OnGetNearestNodeOperationCompleted
            End If
            ' The async request carries the same four values as the blocking GetNearestNode.
            Me.InvokeAsync("GetNearestNode", New Object() {Environ, GNNParam, Locs, NWInfo}, Me.GetNearestNodeOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetNearestNodeOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetNearestNodeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetNearestNodeCompleted(Me, New GetNearestNodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://distcalc.zalsano.co.jp/DCWS/EnumNearNode", RequestNamespace:="http://distcalc.zalsano.co.jp/DCWS", ResponseNamespace:="http://distcalc.zalsano.co.jp/DCWS", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EnumNearNode(ByVal Environ As Environ, ByVal ENNParam As ENNParam, <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> ByRef Locs() As Loc, ByRef NWInfo As NWInfo) As Integer
            ' Same call shape as GetNearestNode, with ENNParam in place of GNNParam. The reply
            ' slots are again status, Locs and NWInfo.
            Dim results() As Object = Me.Invoke("EnumNearNode", New Object() {Environ, ENNParam, Locs, NWInfo})
            Locs = CType(results(1),Loc())
            NWInfo = CType(results(2),NWInfo)
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub EnumNearNodeAsync(ByVal Environ As Environ, ByVal ENNParam As ENNParam, ByVal Locs() As Loc, ByVal NWInfo As NWInfo)
            Me.EnumNearNodeAsync(Environ, ENNParam, Locs, NWInfo, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub EnumNearNodeAsync(ByVal Environ As Environ, ByVal ENNParam As ENNParam, ByVal Locs() As Loc, ByVal NWInfo As NWInfo, ByVal userState As Object)
            If (Me.EnumNearNodeOperationCompleted Is Nothing) Then
                Me.EnumNearNodeOperationCompleted = AddressOf Me.OnEnumNearNodeOperationCompleted
            End If
            ' Four-element request; the Locs found come back only through EnumNearNodeCompleted.
            Me.InvokeAsync("EnumNearNode", New Object() {Environ, ENNParam, Locs, NWInfo}, Me.EnumNearNodeOperationCompleted, userState)
        End Sub
        
        Private Sub OnEnumNearNodeOperationCompleted(ByVal arg As Object)
            If (Not (Me.EnumNearNodeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EnumNearNodeCompleted(Me, New EnumNearNodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://distcalc.zalsano.co.jp/DCWS/GetNetworkInfo", RequestNamespace:="http://distcalc.zalsano.co.jp/DCWS", ResponseNamespace:="http://distcalc.zalsano.co.jp/DCWS", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetNetworkInfo(ByVal Environ As Environ, ByRef NWInfo As NWInfo) As Integer
            ' The smallest in-out exchange in the class: a two-element request and a two-slot
            ' reply, status and NWInfo.
            Dim results() As Object = Me.Invoke("GetNetworkInfo", New Object() {Environ, NWInfo})
            ' Replaces the caller's NWInfo with the object from the reply; the instance passed in
            ' is only sent.
            NWInfo = CType(results(1),NWInfo)
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetNetworkInfoAsync(ByVal Environ As Environ, ByVal NWInfo As NWInfo)
            Me.GetNetworkInfoAsync(Environ, NWInfo, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetNetworkInfoAsync(ByVal Environ As Environ, ByVal NWInfo As NWInfo, ByVal userState As Object)
            If (Me.GetNetworkInfoOperationCompleted Is Nothing) Then
                Me.GetNetworkInfoOperationCompleted = AddressOf Me.OnGetNetworkInfoOperationCompleted
            End If
            ' The NWInfo given here is sent, and the refreshed one stays in the completion data.
            Me.InvokeAsync("GetNetworkInfo", New Object() {Environ, NWInfo}, Me.GetNetworkInfoOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetNetworkInfoOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetNetworkInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetNetworkInfoCompleted(Me, New GetNetworkInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://distcalc.zalsano.co.jp/DCWS/GetSpeed", RequestNamespace:="http://distcalc.zalsano.co.jp/DCWS", ResponseNamespace:="http://distcalc.zalsano.co.jp/DCWS", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSpeed(ByVal Environ As Environ, ByVal LinkCode As String, ByVal SpeedFlag As Integer, ByVal Datum As Integer, ByVal CoordinateFormat As Integer, ByRef SpeedAB As Integer, ByRef SpeedBA As Integer, ByRef NodeALon As String, ByRef NodeALat As String, ByRef NodeBLon As String, ByRef NodeBLat As String) As Integer
            ' Eleven-element request. Only LinkCode, SpeedFlag, Datum and CoordinateFormat are
            ' inputs, but the current values of the six ByRef outputs are sent as well.
            Dim results() As Object = Me.Invoke("GetSpeed", New Object() {Environ, LinkCode, SpeedFlag, Datum, CoordinateFormat, SpeedAB, SpeedBA, NodeALon, NodeALat, NodeBLon, NodeBLat})
            ' Seven-slot reply: 1 SpeedAB and 2 SpeedBA, then the node coordinates as strings: 3
            ' NodeALon, 4 NodeALat, 5 NodeBLon, 6 NodeBLat.
            SpeedAB = CType(results(1),Integer)
            SpeedBA = CType(results(2),Integer)
            NodeALon = CType(results(3),String)
            NodeALat = CType(results(4),String)
            NodeBLon = CType(results(5),String)
            NodeBLat = CType(results(6),String)
            ' The status is returned after all six outputs have been written to the caller's
            ' variables.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetSpeedAsync(ByVal Environ As Environ, ByVal LinkCode As String, ByVal SpeedFlag As Integer, ByVal Datum As Integer, ByVal CoordinateFormat As Integer, ByVal SpeedAB As Integer, ByVal SpeedBA As Integer, ByVal NodeALon As String, ByVal NodeALat As String, ByVal NodeBLon As String, ByVal NodeBLat As String)
            Me.GetSpeedAsync(Environ, LinkCode, SpeedFlag, Datum, CoordinateFormat, SpeedAB, SpeedBA, NodeALon, NodeALat, NodeBLon, NodeBLat, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetSpeedAsync(ByVal Environ As Environ, ByVal LinkCode As String, ByVal SpeedFlag As Integer, ByVal Datum As Integer, ByVal CoordinateFormat As Integer, ByVal SpeedAB As Integer, ByVal SpeedBA As Integer, ByVal NodeALon As String, ByVal NodeALat As String, ByVal NodeBLon As String, ByVal NodeBLat As String, ByVal userState As Object)
            If (Me.GetSpeedOperationCompleted Is Nothing) Then
                Me.GetSpeedOperationCompleted = AddressOf Me.OnGetSpeedOperationCompleted
            End If
            ' Keeps the eleven-element order of the blocking call. The speeds and coordinates
            ' appear only in the completion data.
            Me.InvokeAsync("GetSpeed", New Object() {Environ, LinkCode, SpeedFlag, Datum, CoordinateFormat, SpeedAB, SpeedBA, NodeALon, NodeALat, NodeBLon, NodeBLat}, Me.GetSpeedOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetSpeedOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetSpeedCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetSpeedCompleted(Me, New GetSpeedCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://distcalc.zalsano.co.jp/DCWS/GetSpeed2", RequestNamespace:="http://distcalc.zalsano.co.jp/DCWS", ResponseNamespace:="http://distcalc.zalsano.co.jp/DCWS", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSpeed2(ByVal Environ As Environ, ByVal GSParam As GSParam, ByRef SpeedAB As Integer, ByRef SpeedBA As Integer, ByRef NodeA As NodePnt, ByRef NodeB As NodePnt, ByRef NWInfo As NWInfo) As Integer
            ' Moves the inputs into a GSParam and returns the two nodes as NodePnt objects instead
            ' of four strings. Reply order: 0 status, 1 SpeedAB, 2 SpeedBA, 3 NodeA, 4 NodeB, 5
            ' NWInfo.
            Dim results() As Object = Me.Invoke("GetSpeed2", New Object() {Environ, GSParam, SpeedAB, SpeedBA, NodeA, NodeB, NWInfo})
            SpeedAB = CType(results(1),Integer)
            SpeedBA = CType(results(2),Integer)
            NodeA = CType(results(3),NodePnt)
            NodeB = CType(results(4),NodePnt)
            NWInfo = CType(results(5),NWInfo)
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetSpeed2Async(ByVal Environ As Environ, ByVal GSParam As GSParam, ByVal SpeedAB As Integer, ByVal SpeedBA As Integer, ByVal NodeA As NodePnt, ByVal NodeB As NodePnt, ByVal NWInfo As NWInfo)
            Me.GetSpeed2Async(Environ, GSParam, SpeedAB, SpeedBA, NodeA, NodeB, NWInfo, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetSpeed2Async(ByVal Environ As Environ, ByVal GSParam As GSParam, ByVal SpeedAB As Integer, ByVal SpeedBA As Integer, ByVal NodeA As NodePnt, ByVal NodeB As NodePnt, ByVal NWInfo As NWInfo, ByVal userState As Object)
            If (Me.GetSpeed2OperationCompleted Is Nothing) Then
                Me.GetSpeed2OperationCompleted = AddressOf Me.OnGetSpeed2OperationCompleted
            End If
            ' Seven-element request, the same order as GetSpeed2.
            Me.InvokeAsync("GetSpeed2", New Object() {Environ, GSParam, SpeedAB, SpeedBA, NodeA, NodeB, NWInfo}, Me.GetSpeed2OperationCompleted, userState)
        End Sub
        
        Private Sub OnGetSpeed2OperationCompleted(ByVal arg As Object)
            If (Not (Me.GetSpeed2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetSpeed2Completed(Me, New GetSpeed2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://distcalc.zalsano.co.jp/DCWS/SetSpeed", RequestNamespace:="http://distcalc.zalsano.co.jp/DCWS", ResponseNamespace:="http://distcalc.zalsano.co.jp/DCWS", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SetSpeed(ByVal Env As Environ, ByVal LinkCode As String, ByVal SpeedFlag As Integer, ByVal SpeedAB As Integer, ByVal SpeedBA As Integer, ByRef OldSpeedAB As Integer, ByRef OldSpeedBA As Integer) As Integer
            ' SpeedAB and SpeedBA are ByVal and only sent. OldSpeedAB and OldSpeedBA are ByRef, so
            ' their current values go out too and are then refilled from reply slots 1 and 2.
            Dim results() As Object = Me.Invoke("SetSpeed", New Object() {Env, LinkCode, SpeedFlag, SpeedAB, SpeedBA, OldSpeedAB, OldSpeedBA})
            OldSpeedAB = CType(results(1),Integer)
            OldSpeedBA = CType(results(2),Integer)
            ' A three-slot reply: the status is read after the two old values have been copied.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub SetSpeedAsync(ByVal Env As Environ, ByVal LinkCode As String, ByVal SpeedFlag As Integer, ByVal SpeedAB As Integer, ByVal SpeedBA As Integer, ByVal OldSpeedAB As Integer, ByVal OldSpeedBA As Integer)
            Me.SetSpeedAsync(Env, LinkCode, SpeedFlag, SpeedAB, SpeedBA, OldSpeedAB, OldSpeedBA, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SetSpeedAsync(ByVal Env As Environ, ByVal LinkCode As String, ByVal SpeedFlag As Integer, ByVal SpeedAB As Integer, ByVal SpeedBA As Integer, ByVal OldSpeedAB As Integer, ByVal OldSpeedBA As Integer, ByVal userState As Object)
            If (Me.SetSpeedOperationCompleted Is Nothing) Then
                Me.SetSpeedOperationCompleted = AddressOf Me.OnSetSpeedOperationCompleted
            End If
            ' Seven-element request. The values the service returns for OldSpeedAB and OldSpeedBA
            ' are not written back in this form.
            Me.InvokeAsync("SetSpeed", New Object() {Env, LinkCode, SpeedFlag, SpeedAB, SpeedBA, OldSpeedAB, OldSpeedBA}, Me.SetSpeedOperationCompleted, userState)
        End Sub
        
        Private Sub OnSetSpeedOperationCompleted(ByVal arg As Object)
            If (Not (Me.SetSpeedCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SetSpeedCompleted(Me, New SetSpeedCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://distcalc.zalsano.co.jp/DCWS/SetSpeed2", RequestNamespace:="http://distcalc.zalsano.co.jp/DCWS", ResponseNamespace:="http://distcalc.zalsano.co.jp/DCWS", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SetSpeed2(ByVal Env As Environ, ByVal SSParam As SSParam, ByRef OldSpeedAB As Integer, ByRef OldSpeedBA As Integer, ByRef NWInfo As NWInfo) As Integer
            ' SSParam carries the inputs. The reply has four slots: 0 status, 1 OldSpeedAB, 2
            ' OldSpeedBA, 3 NWInfo.
            Dim results() As Object = Me.Invoke("SetSpeed2", New Object() {Env, SSParam, OldSpeedAB, OldSpeedBA, NWInfo})
            OldSpeedAB = CType(results(1),Integer)
            OldSpeedBA = CType(results(2),Integer)
            NWInfo = CType(results(3),NWInfo)
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub SetSpeed2Async(ByVal Env As Environ, ByVal SSParam As SSParam, ByVal OldSpeedAB As Integer, ByVal OldSpeedBA As Integer, ByVal NWInfo As NWInfo)
            Me.SetSpeed2Async(Env, SSParam, OldSpeedAB, OldSpeedBA, NWInfo, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SetSpeed2Async(ByVal Env As Environ, ByVal SSParam As SSParam, ByVal OldSpeedAB As Integer, ByVal OldSpeedBA As Integer, ByVal NWInfo As NWInfo, ByVal userState As Object)
            If (Me.SetSpeed2OperationCompleted Is Nothing) Then
                Me.SetSpeed2OperationCompleted = AddressOf Me.OnSetSpeed2OperationCompleted
            End If
            ' Five-element request in the blocking order.
            Me.InvokeAsync("SetSpeed2", New Object() {Env, SSParam, OldSpeedAB, OldSpeedBA, NWInfo}, Me.SetSpeed2OperationCompleted, userState)
        End Sub
        
        Private Sub OnSetSpeed2OperationCompleted(ByVal arg As Object)
            If (Not (Me.SetSpeed2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SetSpeed2Completed(Me, New SetSpeed2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://distcalc.zalsano.co.jp/DCWS/GetListenerProcessInfo", RequestNamespace:="http://distcalc.zalsano.co.jp/DCWS", ResponseNamespace:="http://distcalc.zalsano.co.jp/DCWS", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetListenerProcessInfo(ByVal Env As Environ) As String
            ' No ByRef arguments, so the reply array holds only slot 0, the string result. Nothing
            ' is written back to Env.
            Dim results() As Object = Me.Invoke("GetListenerProcessInfo", New Object() {Env})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetListenerProcessInfoAsync(ByVal Env As Environ)
            Me.GetListenerProcessInfoAsync(Env, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetListenerProcessInfoAsync(ByVal Env As Environ, ByVal userState As Object)
            If (Me.GetListenerProcessInfoOperationCompleted Is Nothing) Then
                Me.GetListenerProcessInfoOperationCompleted = AddressOf Me.OnGetListenerProcessInfoOperationCompleted
            End If
            ' A one-element request; the string comes back through
            ' GetListenerProcessInfoCompleted.
            Me.InvokeAsync("GetListenerProcessInfo", New Object() {Env}, Me.GetListenerProcessInfoOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetListenerProcessInfoOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetListenerProcessInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetListenerProcessInfoCompleted(Me, New GetListenerProcessInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://distcalc.zalsano.co.jp/DCWS/GetDCWSMessage", RequestNamespace:="http://distcalc.zalsano.co.jp/DCWS", ResponseNamespace:="http://distcalc.zalsano.co.jp/DCWS", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetDCWSMessage(ByVal Environ As Environ, ByVal MsgNumber As Integer) As String
            ' Sends the environment and the integer MsgNumber and returns the string in slot 0
            ' exactly as the service sent it. The proxy does no lookup of its own.
            Dim results() As Object = Me.Invoke("GetDCWSMessage", New Object() {Environ, MsgNumber})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetDCWSMessageAsync(ByVal Environ As Environ, ByVal MsgNumber As Integer)
            Me.GetDCWSMessageAsync(Environ, MsgNumber, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetDCWSMessageAsync(ByVal Environ As Environ, ByVal MsgNumber As Integer, ByVal userState As Object)
            If (Me.GetDCWSMessageOperationCompleted Is Nothing) Then
                Me.GetDCWSMessageOperationCompleted = AddressOf Me.OnGetDCWSMessageOperationCompleted
            End If
            ' Two-element request. The returned string is reachable only through the event args.
            Me.InvokeAsync("GetDCWSMessage", New Object() {Environ, MsgNumber}, Me.GetDCWSMessageOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetDCWSMessageOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetDCWSMessageCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetDCWSMessageCompleted(Me, New GetDCWSMessageCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://distcalc.zalsano.co.jp/DCWS/GetLinkWithinRect", RequestNamespace:="http://distcalc.zalsano.co.jp/DCWS", ResponseNamespace:="http://distcalc.zalsano.co.jp/DCWS", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetLinkWithinRect(ByVal Env As Environ, ByVal Datum As Integer, ByVal CoordinateFormat As Integer, ByVal LonLeft As String, ByVal LatTop As String, ByVal LonRight As String, ByVal LatBottom As String, ByVal CloseFlg As Integer, ByRef LinkCodes() As String, ByRef LinkCodesNum As Integer) As Integer
            ' LinkCodes has no IsNullable False item setting, unlike the other arrays in this
            ' class, so it is serialized with the serializer's default item handling. Like the
            ' other ByRef values, its current contents are sent.
            Dim results() As Object = Me.Invoke("GetLinkWithinRect", New Object() {Env, Datum, CoordinateFormat, LonLeft, LatTop, LonRight, LatBottom, CloseFlg, LinkCodes, LinkCodesNum})
            ' Reply slots: 1 LinkCodes and 2 LinkCodesNum.
            LinkCodes = CType(results(1),String())
            ' The count and the array are copied separately and the proxy does not compare them,
            ' so code that loops over LinkCodes should use the array's own length or check the two
            ' against each other.
            LinkCodesNum = CType(results(2),Integer)
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetLinkWithinRectAsync(ByVal Env As Environ, ByVal Datum As Integer, ByVal CoordinateFormat As Integer, ByVal LonLeft As String, ByVal LatTop As String, ByVal LonRight As String, ByVal LatBottom As String, ByVal CloseFlg As Integer, ByVal LinkCodes() As String, ByVal LinkCodesNum As Integer)
            Me.GetLinkWithinRectAsync(Env, Datum, CoordinateFormat, LonLeft, LatTop, LonRight, LatBottom, CloseFlg, LinkCodes, LinkCodesNum, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetLinkWithinRectAsync(ByVal Env As Environ, ByVal Datum As Integer, ByVal CoordinateFormat As Integer, ByVal LonLeft As String, ByVal LatTop As String, ByVal LonRight As String, ByVal LatBottom As String, ByVal CloseFlg As Integer, ByVal LinkCodes() As String, ByVal LinkCodesNum As Integer, ByVal userState As Object)
            If (Me.GetLinkWithinRectOperationCompleted Is Nothing) Then
                Me.GetLinkWithinRectOperationCompleted = AddressOf Me.OnGetLinkWithinRectOperationCompleted
            End If
            ' Ten-element request mirroring GetLinkWithinRect. The four rectangle bounds are sent
            ' as strings in left, top, right, bottom order.
            Me.InvokeAsync("GetLinkWithinRect", New Object() {Env, Datum, CoordinateFormat, LonLeft, LatTop, LonRight, LatBottom, CloseFlg, LinkCodes, LinkCodesNum}, Me.GetLinkWithinRectOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetLinkWithinRectOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetLinkWithinRectCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetLinkWithinRectCompleted(Me, New GetLinkWithinRectCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://distcalc.zalsano.co.jp/DCWS/CalcStraightLine", RequestNamespace:="http://distcalc.zalsano.co.jp/DCWS", ResponseNamespace:="http://distcalc.zalsano.co.jp/DCWS", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CalcStraightLine(ByVal Environ As Environ, ByVal CSLParam As CSLParam, <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> ByRef Locs() As Loc, <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> ByRef Pnts() As Pnt, ByRef NWInfo As NWInfo) As Integer
            ' Four-slot reply: 0 status, 1 Locs, 2 Pnts, 3 NWInfo. Locs and Pnts are in-out, so
            ' arrays passed in are sent too.
            Dim results() As Object = Me.Invoke("CalcStraightLine", New Object() {Environ, CSLParam, Locs, Pnts, NWInfo})
            Locs = CType(results(1),Loc())
            Pnts = CType(results(2),Pnt())
            NWInfo = CType(results(3),NWInfo)
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CalcStraightLineAsync(ByVal Environ As Environ, ByVal CSLParam As CSLParam, ByVal Locs() As Loc, ByVal Pnts() As Pnt, ByVal NWInfo As NWInfo)
            Me.CalcStraightLineAsync(Environ, CSLParam, Locs, Pnts, NWInfo, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CalcStraightLineAsync(ByVal Environ As Environ, ByVal CSLParam As CSLParam, ByVal Locs() As Loc, ByVal Pnts() As Pnt, ByVal NWInfo As NWInfo, ByVal userState As Object)
            If (Me.CalcStraightLineOperationCompleted Is Nothing) Then
                Me.CalcStraightLineOperationCompleted = AddressOf Me.OnCalcStraightLineOperationCompleted
            End If
            ' Five-element request, the same order as the blocking CalcStraightLine.
            Me.InvokeAsync("CalcStraightLine", New Object() {Environ, CSLParam, Locs, Pnts, NWInfo}, Me.CalcStraightLineOperationCompleted, userState)
        End Sub
        
        Private Sub OnCalcStraightLineOperationCompleted(ByVal arg As Object)
            If (Not (Me.CalcStraightLineCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CalcStraightLineCompleted(Me, New CalcStraightLineCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://distcalc.zalsano.co.jp/DCWS/GetRoadKind", RequestNamespace:="http://distcalc.zalsano.co.jp/DCWS", ResponseNamespace:="http://distcalc.zalsano.co.jp/DCWS", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetRoadKind(ByVal Env As Environ, ByVal LinkCode As String, ByVal Datum As Integer, ByVal CoordinateFormat As Integer, ByRef RoadKind As Integer) As Integer
            ' Only RoadKind is ByRef, so the reply is status then RoadKind. The integer's current
            ' value is sent even though it is overwritten.
            Dim results() As Object = Me.Invoke("GetRoadKind", New Object() {Env, LinkCode, Datum, CoordinateFormat, RoadKind})
            RoadKind = CType(results(1),Integer)
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetRoadKindAsync(ByVal Env As Environ, ByVal LinkCode As String, ByVal Datum As Integer, ByVal CoordinateFormat As Integer, ByVal RoadKind As Integer)
            Me.GetRoadKindAsync(Env, LinkCode, Datum, CoordinateFormat, RoadKind, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetRoadKindAsync(ByVal Env As Environ, ByVal LinkCode As String, ByVal Datum As Integer, ByVal CoordinateFormat As Integer, ByVal RoadKind As Integer, ByVal userState As Object)
            If (Me.GetRoadKindOperationCompleted Is Nothing) Then
                Me.GetRoadKindOperationCompleted = AddressOf Me.OnGetRoadKindOperationCompleted
            End If
            ' Five-element request. The RoadKind given is sent, and the returned one stays in the
            ' completion data.
            Me.InvokeAsync("GetRoadKind", New Object() {Env, LinkCode, Datum, CoordinateFormat, RoadKind}, Me.GetRoadKindOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetRoadKindOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetRoadKindCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetRoadKindCompleted(Me, New GetRoadKindCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://distcalc.zalsano.co.jp/DCWS/GetRoadWidthCode", RequestNamespace:="http://distcalc.zalsano.co.jp/DCWS", ResponseNamespace:="http://distcalc.zalsano.co.jp/DCWS", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetRoadWidthCode(ByVal Env As Environ, ByVal LinkCode As String, ByVal Datum As Integer, ByVal CoordinateFormat As Integer, ByRef RoadWidthCode As Integer) As Integer
            ' Same call shape as GetRoadKind, with RoadWidthCode in slot 1 of the two-slot reply.
            Dim results() As Object = Me.Invoke("GetRoadWidthCode", New Object() {Env, LinkCode, Datum, CoordinateFormat, RoadWidthCode})
            RoadWidthCode = CType(results(1),Integer)
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetRoadWidthCodeAsync(ByVal Env As Environ, ByVal LinkCode As String, ByVal Datum As Integer, ByVal CoordinateFormat As Integer, ByVal RoadWidthCode As Integer)
            Me.GetRoadWidthCodeAsync(Env, LinkCode, Datum, CoordinateFormat, RoadWidthCode, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetRoadWidthCodeAsync(ByVal Env As Environ, ByVal LinkCode As String, ByVal Datum As Integer, ByVal CoordinateFormat As Integer, ByVal RoadWidthCode As Integer, ByVal userState As Object)
            If (Me.GetRoadWidthCodeOperationCompleted Is Nothing) Then
                Me.GetRoadWidthCodeOperationCompleted = AddressOf Me.OnGetRoadWidthCodeOperationCompleted
            End If
            ' Five-element request, the same order as the blocking call.
            Me.InvokeAsync("GetRoadWidthCode", New Object() {Env, LinkCode, Datum, CoordinateFormat, RoadWidthCode}, Me.GetRoadWidthCodeOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetRoadWidthCodeOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetRoadWidthCodeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetRoadWidthCodeCompleted(Me, New GetRoadWidthCodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://distcalc.zalsano.co.jp/DCWS/GetRoadInfoAndLinkShape", RequestNamespace:="http://distcalc.zalsano.co.jp/DCWS", ResponseNamespace:="http://distcalc.zalsano.co.jp/DCWS", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetRoadInfoAndLinkShape(ByVal Env As Environ, ByVal LinkCode As String, ByVal Datum As Integer, ByVal CoordinateFormat As Integer, ByRef CensusTraffic As Integer, ByRef RoadKind As Integer, ByRef RoadWidthCode As Integer, <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> ByRef LinkShape() As Pnt) As Integer
            ' Returns in one call the same named outputs that GetCensusTrafficAndLinkShape,
            ' GetRoadKind and GetRoadWidthCode return separately. The eight-element request sends
            ' the current values of all four outputs.
            Dim results() As Object = Me.Invoke("GetRoadInfoAndLinkShape", New Object() {Env, LinkCode, Datum, CoordinateFormat, CensusTraffic, RoadKind, RoadWidthCode, LinkShape})
            ' Reply slots: 1 CensusTraffic, 2 RoadKind, 3 RoadWidthCode, 4 LinkShape.
            CensusTraffic = CType(results(1),Integer)
            RoadKind = CType(results(2),Integer)
            RoadWidthCode = CType(results(3),Integer)
            LinkShape = CType(results(4),Pnt())
            ' The status is read last, after all four outputs have replaced the caller's values.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetRoadInfoAndLinkShapeAsync(ByVal Env As Environ, ByVal LinkCode As String, ByVal Datum As Integer, ByVal CoordinateFormat As Integer, ByVal CensusTraffic As Integer, ByVal RoadKind As Integer, ByVal RoadWidthCode As Integer, ByVal LinkShape() As Pnt)
            Me.GetRoadInfoAndLinkShapeAsync(Env, LinkCode, Datum, CoordinateFormat, CensusTraffic, RoadKind, RoadWidthCode, LinkShape, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetRoadInfoAndLinkShapeAsync(ByVal Env As Environ, ByVal LinkCode As String, ByVal Datum As Integer, ByVal CoordinateFormat As Integer, ByVal CensusTraffic As Integer, ByVal RoadKind As Integer, ByVal RoadWidthCode As Integer, ByVal LinkShape() As Pnt, ByVal userState As Object)
            If (Me.GetRoadInfoAndLinkShapeOperationCompleted Is Nothing) Then
                Me.GetRoadInfoAndLinkShapeOperationCompleted = AddressOf Me.OnGetRoadInfoAndLinkShapeOperationCompleted
            End If
            ' Eight-element request, the same order as the blocking call. None of the four outputs
            ' is written back here.
            Me.InvokeAsync("GetRoadInfoAndLinkShape", New Object() {Env, LinkCode, Datum, CoordinateFormat, CensusTraffic, RoadKind, RoadWidthCode, LinkShape}, Me.GetRoadInfoAndLinkShapeOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetRoadInfoAndLinkShapeOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetRoadInfoAndLinkShapeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetRoadInfoAndLinkShapeCompleted(Me, New GetRoadInfoAndLinkShapeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://distcalc.zalsano.co.jp/DCWS/GetRoadInfoWithinRect", RequestNamespace:="http://distcalc.zalsano.co.jp/DCWS", ResponseNamespace:="http://distcalc.zalsano.co.jp/DCWS", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetRoadInfoWithinRect(ByVal Env As Environ, ByVal gnlParam As GNLParam, <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> ByRef RoadInfos() As RoadInfo, ByRef RoadInfosNum As Integer) As Integer
            ' The parameter is spelled gnlParam, so its request element is gnlParam, while
            ' GetNearestLink2 sends the same GNLParam type under the name GNLParam. XML names are
            ' case-sensitive, so the two spellings cannot be swapped.
            Dim results() As Object = Me.Invoke("GetRoadInfoWithinRect", New Object() {Env, gnlParam, RoadInfos, RoadInfosNum})
            ' Reply slots: 1 RoadInfos and 2 RoadInfosNum. As with LinkCodes, the count is copied
            ' on its own and not derived from the array.
            RoadInfos = CType(results(1),RoadInfo())
            RoadInfosNum = CType(results(2),Integer)
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetRoadInfoWithinRectAsync(ByVal Env As Environ, ByVal gnlParam As GNLParam, ByVal RoadInfos() As RoadInfo, ByVal RoadInfosNum As Integer)
            Me.GetRoadInfoWithinRectAsync(Env, gnlParam, RoadInfos, RoadInfosNum, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetRoadInfoWithinRectAsync(ByVal Env As Environ, ByVal gnlParam As GNLParam, ByVal RoadInfos() As RoadInfo, ByVal RoadInfosNum As Integer, ByVal userState As Object)
            If (Me.GetRoadInfoWithinRectOperationCompleted Is Nothing) Then
                Me.GetRoadInfoWithinRectOperationCompleted = AddressOf Me.OnGetRoadInfoWithinRectOperationCompleted
            End If
            ' Four-element request. Both the array and the count come back only through the
            ' completion data.
            Me.InvokeAsync("GetRoadInfoWithinRect", New Object() {Env, gnlParam, RoadInfos, RoadInfosNum}, Me.GetRoadInfoWithinRectOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetRoadInfoWithinRectOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetRoadInfoWithinRectCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetRoadInfoWithinRectCompleted(Me, New GetRoadInfoWithinRectCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://distcalc.zalsano.co.jp/DCWS/GetRoadInfoDistance", RequestNamespace:="http://distcalc.zalsano.co.jp/DCWS", ResponseNamespace:="http://distcalc.zalsano.co.jp/DCWS", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetRoadInfoDistance(ByVal Env As Environ, ByVal gnlParam As GNLParam, <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> ByRef RoadInfos() As RoadInfo, ByRef RoadInfosNum As Integer) As Integer
            ' Same signature and reply layout as GetRoadInfoWithinRect, including the lower-case
            ' gnlParam element name; only the operation name and SOAP action differ.
            Dim results() As Object = Me.Invoke("GetRoadInfoDistance", New Object() {Env, gnlParam, RoadInfos, RoadInfosNum})
            RoadInfos = CType(results(1),RoadInfo())
            RoadInfosNum = CType(results(2),Integer)
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetRoadInfoDistanceAsync(ByVal Env As Environ, ByVal gnlParam As GNLParam, ByVal RoadInfos() As RoadInfo, ByVal RoadInfosNum As Integer)
            Me.GetRoadInfoDistanceAsync(Env, gnlParam, RoadInfos, RoadInfosNum, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetRoadInfoDistanceAsync(ByVal Env As Environ, ByVal gnlParam As GNLParam, ByVal RoadInfos() As RoadInfo, ByVal RoadInfosNum As Integer, ByVal userState As Object)
            If (Me.GetRoadInfoDistanceOperationCompleted Is Nothing) Then
                Me.GetRoadInfoDistanceOperationCompleted = AddressOf Me.OnGetRoadInfoDistanceOperationCompleted
            End If
            ' Four-element request in the blocking order.
            Me.InvokeAsync("GetRoadInfoDistance", New Object() {Env, gnlParam, RoadInfos, RoadInfosNum}, Me.GetRoadInfoDistanceOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetRoadInfoDistanceOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetRoadInfoDistanceCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The three-slot reply, status, RoadInfos and RoadInfosNum, goes to
                ' GetRoadInfoDistanceCompletedEventArgs.
                RaiseEvent GetRoadInfoDistanceCompleted(Me, New GetRoadInfoDistanceCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Forwards to the base, which cancels the pending async call started with this same
            ' userState object, so pass the exact object given to the longer Async overload. Calls
            ' started through the shorter overloads carry Nothing as their state.
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Counts an endpoint as local only when its host equals localhost, ignoring case, and its
        ''' port is 1024 or above. A numeric loopback address or a machine name does not count.
        ''' Example: localhost on port 8080 gives True, while localhost with no port uses 80 for
        ''' http and gives False.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing and String.Empty return False before reaching the Uri constructor, which
            ' would throw on either.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' Any other string must parse as an absolute URI, or the constructor throws. That
            ' exception reaches whichever caller asked, the constructor or the Url setter, before
            ' the endpoint is stored.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Both tests must pass. The port is checked first, and the host comparison is ordinal,
            ' so only the letters of localhost in some mix of cases match.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
End Namespace
