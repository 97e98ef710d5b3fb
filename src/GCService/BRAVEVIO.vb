Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace GCService
    
    ''' <summary>
    ''' SOAP client for the GCWS service. Each operation comes as a blocking method, two Async
    ''' overloads and a Completed event. DebuggerStepThrough makes the debugger step over its
    ''' members.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="BRAVEVIOSoap", [Namespace]:="http://geocoding.example/GCWS")>  _
    Public Class BRAVEVIO
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' One callback per operation. Each is kept so the delegate is not created again for every
        ''' background call.
        ''' </summary>
        Private InvokeServiceOperationCompleted As System.Threading.SendOrPostCallback
        
        Private InvokeServiceSeparateOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SearchAddressOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SearchAddressCodeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CountLowerAddressByCodeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private EnumLowerAddressByCodeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CreateFullAddressByCodeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetNearestAddressOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SearchZipOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CountAddressByZipOperationCompleted As System.Threading.SendOrPostCallback
        
        Private EnumAddressByZipOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetGCWSMessageOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False only while the automatic choice of default credentials for a local starting
        ''' address is in effect. It becomes True as soon as the caller assigns
        ''' UseDefaultCredentials.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' The Url and UseDefaultCredentials assignments here run this class's shadowed setters,
        ''' not the base ones. So the credential flag changes as a side effect and has to be set
        ''' again by hand after the local case.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' The address comes from application settings. Assigning Url afterwards changes it for
            ' this instance only.
            Me.Url = My.MySettings.Default.DcwsSampleSearchAddress_GCService_BRAVEVIO
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' This goes through the shadowed setter, which also sets
                ' useDefaultCredentialsSetExplicitly to True.
                Me.UseDefaultCredentials = true
                ' This must come after the previous assignment, because it clears the flag that
                ' setter just raised. Only with the flag False can the Url setter still turn
                ' default credentials off when the address later moves away from the local host.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local starting address the flag is set at once. Later Url changes then
                ' never alter the credential setting, even a change to a local address.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows only hides the base member. Code that holds this object through a
        ''' SoapHttpClientProtocol or other base-typed reference sets the base Url directly and
        ''' skips the credential check below. The same holds for UseDefaultCredentials.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                ' The read goes straight to the base property, since the credential logic lives
                ' only in the setter.
                Return MyBase.Url
            End Get
            Set
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' This writes the base property directly, so the flag stays False. Going
                    ' through Me.UseDefaultCredentials would pin the setting instead. The setter
                    ' only ever switches default credentials off, even if a later assignment
                    ' returns to a local address.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The address is stored after the test whichever way it went, so an assignment
                ' that does not throw always changes the address.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any assignment here, even of the current value, pins the credential setting so the Url
        ''' setter no longer changes it.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                ' Plain pass-through read of the base value.
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' The flag is written after the base value. Once construction is done, no code in
                ' this class sets it back to False.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' This event is raised only from OnInvokeServiceOperationCompleted. It fires for
        ''' InvokeServiceAsync calls and never for the blocking InvokeService.
        ''' </summary>
        Public Event InvokeServiceCompleted As InvokeServiceCompletedEventHandler
        
        Public Event InvokeServiceSeparateCompleted As InvokeServiceSeparateCompletedEventHandler
        
        Public Event SearchAddressCompleted As SearchAddressCompletedEventHandler
        
        Public Event SearchAddressCodeCompleted As SearchAddressCodeCompletedEventHandler
        
        Public Event CountLowerAddressByCodeCompleted As CountLowerAddressByCodeCompletedEventHandler
        
        Public Event EnumLowerAddressByCodeCompleted As EnumLowerAddressByCodeCompletedEventHandler
        
        Public Event CreateFullAddressByCodeCompleted As CreateFullAddressByCodeCompletedEventHandler
        
        Public Event GetNearestAddressCompleted As GetNearestAddressCompletedEventHandler
        
        Public Event SearchZipCompleted As SearchZipCompletedEventHandler
        
        Public Event CountAddressByZipCompleted As CountAddressByZipCompletedEventHandler
        
        Public Event EnumAddressByZipCompleted As EnumAddressByZipCompletedEventHandler
        
        ''' <summary>
        ''' The completion callback checks for handlers only at the moment it runs. A handler
        ''' attached after a background call has finished never sees that call.
        ''' </summary>
        Public Event GetGCWSMessageCompleted As GetGCWSMessageCompletedEventHandler
        
        ''' <summary>
        ''' The SOAPAction and the namespaces must match the service's binding exactly.
        ''' Document/literal wrapped means the parameters travel as child elements of an
        ''' InvokeService element in the GCWS namespace.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://geocoding.example/GCWS/InvokeService", RequestNamespace:="http://geocoding.example/GCWS", ResponseNamespace:="http://geocoding.example/GCWS", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function InvokeService(ByRef GCWSGeoCommand As GeoCommand) As Boolean
            ' Invoke returns the return value at index 0, followed by every ByRef parameter in
            ' declaration order. The command object is sent and then replaced by the one from the
            ' response.
            Dim results() As Object = Me.Invoke("InvokeService", New Object() {GCWSGeoCommand})
            ' If Invoke throws, for example with a SoapException for a service fault, execution
            ' never gets here. The caller's GeoCommand variable then still holds the object that
            ' was sent.
            GCWSGeoCommand = CType(results(1),GeoCommand)
            ' results(0) is a boxed Boolean that CType unboxes. It is read last, after the ByRef
            ' value has been written back.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' The call is forwarded with Nothing as userState. The completion event's UserState is
        ''' then Nothing, so a handler cannot tell this call from others started through this
        ''' overload.
        ''' </summary>
        Public Overloads Sub InvokeServiceAsync(ByVal GCWSGeoCommand As GeoCommand)
            Me.InvokeServiceAsync(GCWSGeoCommand, Nothing)
        End Sub
        
        ''' <summary>
        ''' The call returns at once and the result arrives later through the completion event. The
        ''' event is posted through the synchronization context current when the call started, so a
        ''' call made on a Windows Forms UI thread gets its handler run on that thread. Give each
        ''' overlapping call its own userState object, because it is the key that CancelAsync and
        ''' the completion event use to tell calls apart.
        ''' </summary>
        Public Overloads Sub InvokeServiceAsync(ByVal GCWSGeoCommand As GeoCommand, ByVal userState As Object)
            ' The callback delegate is created on first use and reused for every later call of
            ' this operation on the same instance.
            If (Me.InvokeServiceOperationCompleted Is Nothing) Then
                ' AddressOf binds the delegate to this instance, so completion runs
                ' OnInvokeServiceOperationCompleted on the client that started the call.
                Me.InvokeServiceOperationCompleted = AddressOf Me.OnInvokeServiceOperationCompleted
            End If
            ' The string must equal the name of the blocking method that carries the
            ' SoapDocumentMethod attribute, because the base class finds the operation's SOAP
            ' settings by that method name. The array must also follow that method's parameter
            ' order.
            Me.InvokeAsync("InvokeService", New Object() {GCWSGeoCommand}, Me.InvokeServiceOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' SendOrPostCallback hands its argument over as Object, which is why this handler takes
        ''' Object and casts it to InvokeCompletedEventArgs.
        ''' </summary>
        Private Sub OnInvokeServiceOperationCompleted(ByVal arg As Object)
            ' With no handler attached, the completion is dropped without notice, including any
            ' error or cancellation. InvokeServiceCompletedEvent is the backing field VB creates
            ' for the InvokeServiceCompleted event.
            If (Not (Me.InvokeServiceCompletedEvent) Is Nothing) Then
                ' Results holds the return value at index 0 followed by the ByRef values, in the
                ' same order as the blocking method.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error, Cancelled and UserState are passed on with the Results array. A handler
                ' should therefore check Error and Cancelled before relying on any result.
                RaiseEvent InvokeServiceCompleted(Me, New InvokeServiceCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The wire element names for this operation come from the parameter names themselves,
        ''' because none of these parameters carries an XmlElement rename. Renaming a parameter
        ''' therefore changes the request.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://geocoding.example/GCWS/InvokeServiceSeparate", RequestNamespace:="http://geocoding.example/GCWS", ResponseNamespace:="http://geocoding.example/GCWS", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function InvokeServiceSeparate(ByVal inCommand As String, ByVal inEnviron As Environ, ByVal inParam As Param, <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> ByVal inGeoItems() As GeoItem, ByRef outResultMessage As String, <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> ByRef outGeoItems() As GeoItem, ByRef outGeoInfo As GeoInfo) As Boolean
            ' Every parameter, including the out ones, is serialized into the request. results(1)
            ' is outResultMessage, results(2) outGeoItems and results(3) outGeoInfo. Adding,
            ' removing or reordering a ByRef parameter shifts these indices.
            Dim results() As Object = Me.Invoke("InvokeServiceSeparate", New Object() {inCommand, inEnviron, inParam, inGeoItems, outResultMessage, outGeoItems, outGeoInfo})
            ' results(1) already holds a String, so CType only retypes it.
            outResultMessage = CType(results(1),String)
            ' The variable is pointed at the array read from the response, not filled in place.
            ' Other references to the array that was passed in still see the items that were sent.
            outGeoItems = CType(results(2),GeoItem())
            outGeoInfo = CType(results(3),GeoInfo)
            ' The return value is read only after all three out values are assigned. On a normal
            ' return, each one reflects the response.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' In the background overloads the ByRef parameters become ByVal, so their values are only
        ''' sent. The updated values come back through the Results of the completion event
        ''' arguments, never through the caller's variables.
        ''' </summary>
        Public Overloads Sub InvokeServiceSeparateAsync(ByVal inCommand As String, ByVal inEnviron As Environ, ByVal inParam As Param, ByVal inGeoItems() As GeoItem, ByVal outResultMessage As String, ByVal outGeoItems() As GeoItem, ByVal outGeoInfo As GeoInfo)
            ' Same Nothing userState as the other short overloads, with the same effect on telling
            ' calls apart.
            Me.InvokeServiceSeparateAsync(inCommand, inEnviron, inParam, inGeoItems, outResultMessage, outGeoItems, outGeoInfo, Nothing)
        End Sub
        
        ''' <summary>
        ''' The first seven arguments go to InvokeAsync in the blocking method's parameter order.
        ''' userState travels separately and is never serialized.
        ''' </summary>
        Public Overloads Sub InvokeServiceSeparateAsync(ByVal inCommand As String, ByVal inEnviron As Environ, ByVal inParam As Param, ByVal inGeoItems() As GeoItem, ByVal outResultMessage As String, ByVal outGeoItems() As GeoItem, ByVal outGeoInfo As GeoInfo, ByVal userState As Object)
            If (Me.InvokeServiceSeparateOperationCompleted Is Nothing) Then
                Me.InvokeServiceSeparateOperationCompleted = AddressOf Me.OnInvokeServiceSeparateOperationCompleted
            End If
            ' The operation name and argument order here must match InvokeServiceSeparate exactly,
            ' just as in the blocking call.
            Me.InvokeAsync("InvokeServiceSeparate", New Object() {inCommand, inEnviron, inParam, inGeoItems, outResultMessage, outGeoItems, outGeoInfo}, Me.InvokeServiceSeparateOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Results(1) to Results(3) of the incoming arguments hold outResultMessage, outGeoItems
        ''' and outGeoInfo, the same indices the blocking method reads.
        ''' </summary>
        Private Sub OnInvokeServiceSeparateOperationCompleted(ByVal arg As Object)
            If (Not (Me.InvokeServiceSeparateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent InvokeServiceSeparateCompleted(Me, New InvokeServiceSeparateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' XmlArrayItem with IsNullable set to false means Nothing entries in Items are left out of
        ''' the request instead of being sent as nil elements.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://geocoding.example/GCWS/SearchAddress", RequestNamespace:="http://geocoding.example/GCWS", ResponseNamespace:="http://geocoding.example/GCWS", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SearchAddress(ByVal Environ As Environ, ByVal Param As CommonParam, ByVal SearchAddressLevel As Integer, <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> ByRef Items() As SearchAddressItem, ByRef GeoInfo As GeoInfo) As Integer
            ' Items and GeoInfo go out with the request and are replaced by the array and object
            ' from the response. results(0) is the Integer return value, results(1) Items and
            ' results(2) GeoInfo.
            Dim results() As Object = Me.Invoke("SearchAddress", New Object() {Environ, Param, SearchAddressLevel, Items, GeoInfo})
            ' SearchAddressLevel is sent ByVal only and never read back, which is why the results
            ' array has no entry for it.
            Items = CType(results(1),SearchAddressItem())
            GeoInfo = CType(results(2),GeoInfo)
            ' The Integer return value is results(0), separate from the Items and GeoInfo that
            ' come back alongside it.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' This forwards to the full overload with Nothing as userState.
        ''' </summary>
        Public Overloads Sub SearchAddressAsync(ByVal Environ As Environ, ByVal Param As CommonParam, ByVal SearchAddressLevel As Integer, ByVal Items() As SearchAddressItem, ByVal GeoInfo As GeoInfo)
            Me.SearchAddressAsync(Environ, Param, SearchAddressLevel, Items, GeoInfo, Nothing)
        End Sub
        
        ''' <summary>
        ''' Items and GeoInfo are only sent from here. Their new values arrive as Results(1) and
        ''' Results(2) of the completion arguments.
        ''' </summary>
        Public Overloads Sub SearchAddressAsync(ByVal Environ As Environ, ByVal Param As CommonParam, ByVal SearchAddressLevel As Integer, ByVal Items() As SearchAddressItem, ByVal GeoInfo As GeoInfo, ByVal userState As Object)
            If (Me.SearchAddressOperationCompleted Is Nothing) Then
                Me.SearchAddressOperationCompleted = AddressOf Me.OnSearchAddressOperationCompleted
            End If
            ' The five arguments follow SearchAddress's parameter order, so the background request
            ' matches the blocking one.
            Me.InvokeAsync("SearchAddress", New Object() {Environ, Param, SearchAddressLevel, Items, GeoInfo}, Me.SearchAddressOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Without a SearchAddressCompleted handler the results are discarded here.
        ''' </summary>
        Private Sub OnSearchAddressOperationCompleted(ByVal arg As Object)
            If (Not (Me.SearchAddressCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SearchAddressCompleted(Me, New SearchAddressCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://geocoding.example/GCWS/SearchAddressCode", RequestNamespace:="http://geocoding.example/GCWS", ResponseNamespace:="http://geocoding.example/GCWS", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SearchAddressCode(ByVal Environ As Environ, ByVal Param As CommonParam, <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> ByRef Items() As SearchAddressCodeItem, ByRef GeoInfo As GeoInfo) As Integer
            ' The string names the blocking method. Renaming SearchAddressCode without changing
            ' this string would break the lookup of its SOAP settings.
            Dim results() As Object = Me.Invoke("SearchAddressCode", New Object() {Environ, Param, Items, GeoInfo})
            ' The array comes back typed as SearchAddressCodeItem(). The cast must name the same
            ' element type as the Items parameter.
            Items = CType(results(1),SearchAddressCodeItem())
            GeoInfo = CType(results(2),GeoInfo)
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' This forwards with Nothing as userState, like the other short overloads.
        ''' </summary>
        Public Overloads Sub SearchAddressCodeAsync(ByVal Environ As Environ, ByVal Param As CommonParam, ByVal Items() As SearchAddressCodeItem, ByVal GeoInfo As GeoInfo)
            Me.SearchAddressCodeAsync(Environ, Param, Items, GeoInfo, Nothing)
        End Sub
        
        Public Overloads Sub SearchAddressCodeAsync(ByVal Environ As Environ, ByVal Param As CommonParam, ByVal Items() As SearchAddressCodeItem, ByVal GeoInfo As GeoInfo, ByVal userState As Object)
            If (Me.SearchAddressCodeOperationCompleted Is Nothing) Then
                Me.SearchAddressCodeOperationCompleted = AddressOf Me.OnSearchAddressCodeOperationCompleted
            End If
            ' Items and GeoInfo are sent as they are here. Their replacements appear only in the
            ' completion event's Results.
            Me.InvokeAsync("SearchAddressCode", New Object() {Environ, Param, Items, GeoInfo}, Me.SearchAddressCodeOperationCompleted, userState)
        End Sub
        
        Private Sub OnSearchAddressCodeOperationCompleted(ByVal arg As Object)
            ' The handler check happens at the moment the callback runs, on the captured
            ' synchronization context.
            If (Not (Me.SearchAddressCodeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SearchAddressCodeCompleted(Me, New SearchAddressCodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The XmlElement attribute keeps the wire element name SearchAddressCode, so the parameter
        ''' SearchAddressCode1 can be renamed freely. Dropping the attribute would send the
        ''' parameter name instead.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://geocoding.example/GCWS/CountLowerAddressByCode", RequestNamespace:="http://geocoding.example/GCWS", ResponseNamespace:="http://geocoding.example/GCWS", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CountLowerAddressByCode(ByVal Environ As Environ, ByVal Param As CommonParam, <System.Xml.Serialization.XmlElementAttribute("SearchAddressCode")> ByVal SearchAddressCode1 As String, ByRef Count As Integer, ByRef GeoInfo As GeoInfo) As Integer
            ' Count is sent in the request as well, and is then overwritten with results(1).
            Dim results() As Object = Me.Invoke("CountLowerAddressByCode", New Object() {Environ, Param, SearchAddressCode1, Count, GeoInfo})
            ' Example: a call with Count = 5 sends 5. If the response carries 12, Count becomes 12
            ' and the 5 is gone.
            Count = CType(results(1),Integer)
            GeoInfo = CType(results(2),GeoInfo)
            ' The Integer return value and Count are separate response values, at index 0 and
            ' index 1.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Count is passed by value here, so the caller's variable never changes. The new count is
        ''' at Results(1) of the completion arguments.
        ''' </summary>
        Public Overloads Sub CountLowerAddressByCodeAsync(ByVal Environ As Environ, ByVal Param As CommonParam, ByVal SearchAddressCode1 As String, ByVal Count As Integer, ByVal GeoInfo As GeoInfo)
            Me.CountLowerAddressByCodeAsync(Environ, Param, SearchAddressCode1, Count, GeoInfo, Nothing)
        End Sub
        
        Public Overloads Sub CountLowerAddressByCodeAsync(ByVal Environ As Environ, ByVal Param As CommonParam, ByVal SearchAddressCode1 As String, ByVal Count As Integer, ByVal GeoInfo As GeoInfo, ByVal userState As Object)
            If (Me.CountLowerAddressByCodeOperationCompleted Is Nothing) Then
                Me.CountLowerAddressByCodeOperationCompleted = AddressOf Me.OnCountLowerAddressByCodeOperationCompleted
            End If
            ' In this background request the third argument is still written as an element named
            ' SearchAddressCode. The attribute on the blocking method's parameter sets that name
            ' for both paths.
            Me.InvokeAsync("CountLowerAddressByCode", New Object() {Environ, Param, SearchAddressCode1, Count, GeoInfo}, Me.CountLowerAddressByCodeOperationCompleted, userState)
        End Sub
        
        Private Sub OnCountLowerAddressByCodeOperationCompleted(ByVal arg As Object)
            If (Not (Me.CountLowerAddressByCodeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Results array passed on here holds the return value at index 0, Count at
                ' index 1 and GeoInfo at index 2.
                RaiseEvent CountLowerAddressByCodeCompleted(Me, New CountLowerAddressByCodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The same SearchAddressCode element rename applies. Here the response returns an array of
        ''' AddressItem rather than a count.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://geocoding.example/GCWS/EnumLowerAddressByCode", RequestNamespace:="http://geocoding.example/GCWS", ResponseNamespace:="http://geocoding.example/GCWS", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EnumLowerAddressByCode(ByVal Environ As Environ, ByVal Param As CommonParam, <System.Xml.Serialization.XmlElementAttribute("SearchAddressCode")> ByVal SearchAddressCode1 As String, <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> ByRef Items() As AddressItem, ByRef GeoInfo As GeoInfo) As Integer
            Dim results() As Object = Me.Invoke("EnumLowerAddressByCode", New Object() {Environ, Param, SearchAddressCode1, Items, GeoInfo})
            ' The caller's Items variable now points to the AddressItem array from the response.
            Items = CType(results(1),AddressItem())
            GeoInfo = CType(results(2),GeoInfo)
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' This forwards with Nothing as userState.
        ''' </summary>
        Public Overloads Sub EnumLowerAddressByCodeAsync(ByVal Environ As Environ, ByVal Param As CommonParam, ByVal SearchAddressCode1 As String, ByVal Items() As AddressItem, ByVal GeoInfo As GeoInfo)
            Me.EnumLowerAddressByCodeAsync(Environ, Param, SearchAddressCode1, Items, GeoInfo, Nothing)
        End Sub
        
        ''' <summary>
        ''' Items and GeoInfo are sent by value, and their updated forms come back through the
        ''' completion event's Results.
        ''' </summary>
        Public Overloads Sub EnumLowerAddressByCodeAsync(ByVal Environ As Environ, ByVal Param As CommonParam, ByVal SearchAddressCode1 As String, ByVal Items() As AddressItem, ByVal GeoInfo As GeoInfo, ByVal userState As Object)
            If (Me.EnumLowerAddressByCodeOperationCompleted Is Nothing) Then
                Me.EnumLowerAddressByCodeOperationCompleted = AddressOf Me.OnEnumLowerAddressByCodeOperationCompleted
            End If
            ' The argument order must match EnumLowerAddressByCode's parameters, including the
            ' renamed SearchAddressCode1.
            Me.InvokeAsync("EnumLowerAddressByCode", New Object() {Environ, Param, SearchAddressCode1, Items, GeoInfo}, Me.EnumLowerAddressByCodeOperationCompleted, userState)
        End Sub
        
        Private Sub OnEnumLowerAddressByCodeOperationCompleted(ByVal arg As Object)
            If (Not (Me.EnumLowerAddressByCodeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EnumLowerAddressByCodeCompleted(Me, New EnumLowerAddressByCodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' SOAPAction for CreateFullAddressByCode. The Items element names come from the parameter
        ''' names, since no XmlElement rename is applied.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://geocoding.example/GCWS/CreateFullAddressByCode", RequestNamespace:="http://geocoding.example/GCWS", ResponseNamespace:="http://geocoding.example/GCWS", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateFullAddressByCode(ByVal Environ As Environ, ByVal Param As CommonParam, <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> ByRef Items() As CreateFullAddressByCodeItem, ByRef GeoInfo As GeoInfo) As Integer
            Dim results() As Object = Me.Invoke("CreateFullAddressByCode", New Object() {Environ, Param, Items, GeoInfo})
            ' Items is overwritten with the CreateFullAddressByCodeItem array from the response,
            ' so any object sent in it is no longer reachable through the variable.
            Items = CType(results(1),CreateFullAddressByCodeItem())
            GeoInfo = CType(results(2),GeoInfo)
            ' The return value is read after both ByRef values are assigned.
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub CreateFullAddressByCodeAsync(ByVal Environ As Environ, ByVal Param As CommonParam, ByVal Items() As CreateFullAddressByCodeItem, ByVal GeoInfo As GeoInfo)
            Me.CreateFullAddressByCodeAsync(Environ, Param, Items, GeoInfo, Nothing)
        End Sub
        
        ''' <summary>
        ''' The background form sends Items and GeoInfo by value. Their new versions are at
        ''' Results(1) and Results(2) of the completion arguments.
        ''' </summary>
        Public Overloads Sub CreateFullAddressByCodeAsync(ByVal Environ As Environ, ByVal Param As CommonParam, ByVal Items() As CreateFullAddressByCodeItem, ByVal GeoInfo As GeoInfo, ByVal userState As Object)
            If (Me.CreateFullAddressByCodeOperationCompleted Is Nothing) Then
                Me.CreateFullAddressByCodeOperationCompleted = AddressOf Me.OnCreateFullAddressByCodeOperationCompleted
            End If
            ' The string and the argument order must match the blocking CreateFullAddressByCode.
            Me.InvokeAsync("CreateFullAddressByCode", New Object() {Environ, Param, Items, GeoInfo}, Me.CreateFullAddressByCodeOperationCompleted, userState)
        End Sub
        
        Private Sub OnCreateFullAddressByCodeOperationCompleted(ByVal arg As Object)
            ' Without a CreateFullAddressByCodeCompleted handler the results are discarded here.
            If (Not (Me.CreateFullAddressByCodeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CreateFullAddressByCodeCompleted(Me, New CreateFullAddressByCodeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same layout as the other code lookups: the return value at index 0, Items at index 1 and
        ''' GeoInfo at index 2.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://geocoding.example/GCWS/GetNearestAddress", RequestNamespace:="http://geocoding.example/GCWS", ResponseNamespace:="http://geocoding.example/GCWS", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetNearestAddress(ByVal Environ As Environ, ByVal Param As CommonParam, <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> ByRef Items() As GetNearestAddressItem, ByRef GeoInfo As GeoInfo) As Integer
            Dim results() As Object = Me.Invoke("GetNearestAddress", New Object() {Environ, Param, Items, GeoInfo})
            ' The array is cast to GetNearestAddressItem(), the element type of this method's
            ' Items parameter.
            Items = CType(results(1),GetNearestAddressItem())
            GeoInfo = CType(results(2),GeoInfo)
            ' The Integer return value is read after the ByRef values are set.
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub GetNearestAddressAsync(ByVal Environ As Environ, ByVal Param As CommonParam, ByVal Items() As GetNearestAddressItem, ByVal GeoInfo As GeoInfo)
            Me.GetNearestAddressAsync(Environ, Param, Items, GeoInfo, Nothing)
        End Sub
        
        ''' <summary>
        ''' Items and GeoInfo are only sent from here. Their replacements come back in the
        ''' completion event's Results.
        ''' </summary>
        Public Overloads Sub GetNearestAddressAsync(ByVal Environ As Environ, ByVal Param As CommonParam, ByVal Items() As GetNearestAddressItem, ByVal GeoInfo As GeoInfo, ByVal userState As Object)
            If (Me.GetNearestAddressOperationCompleted Is Nothing) Then
                Me.GetNearestAddressOperationCompleted = AddressOf Me.OnGetNearestAddressOperationCompleted
            End If
            ' The string and the argument order must match the blocking GetNearestAddress.
            Me.InvokeAsync("GetNearestAddress", New Object() {Environ, Param, Items, GeoInfo}, Me.GetNearestAddressOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetNearestAddressOperationCompleted(ByVal arg As Object)
            ' A handler attached after this point misses the call that is completing now.
            If (Not (Me.GetNearestAddressCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetNearestAddressCompleted(Me, New GetNearestAddressCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' SearchZip takes no separate zip argument. The request is built from Environ, Param,
        ''' Items and GeoInfo.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://geocoding.example/GCWS/SearchZip", RequestNamespace:="http://geocoding.example/GCWS", ResponseNamespace:="http://geocoding.example/GCWS", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SearchZip(ByVal Environ As Environ, ByVal Param As CommonParam, <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> ByRef Items() As SearchZipItem, ByRef GeoInfo As GeoInfo) As Integer
            Dim results() As Object = Me.Invoke("SearchZip", New Object() {Environ, Param, Items, GeoInfo})
            ' Items is replaced with the SearchZipItem array from the response.
            Items = CType(results(1),SearchZipItem())
            GeoInfo = CType(results(2),GeoInfo)
            ' The return value is read after both ByRef values are written back.
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub SearchZipAsync(ByVal Environ As Environ, ByVal Param As CommonParam, ByVal Items() As SearchZipItem, ByVal GeoInfo As GeoInfo)
            Me.SearchZipAsync(Environ, Param, Items, GeoInfo, Nothing)
        End Sub
        
        ''' <summary>
        ''' This sends Items and GeoInfo by value. Their new versions are at Results(1) and
        ''' Results(2) of the completion arguments.
        ''' </summary>
        Public Overloads Sub SearchZipAsync(ByVal Environ As Environ, ByVal Param As CommonParam, ByVal Items() As SearchZipItem, ByVal GeoInfo As GeoInfo, ByVal userState As Object)
            If (Me.SearchZipOperationCompleted Is Nothing) Then
                Me.SearchZipOperationCompleted = AddressOf Me.OnSearchZipOperationCompleted
            End If
            ' The string and the argument order must match the blocking SearchZip.
            Me.InvokeAsync("SearchZip", New Object() {Environ, Param, Items, GeoInfo}, Me.SearchZipOperationCompleted, userState)
        End Sub
        
        Private Sub OnSearchZipOperationCompleted(ByVal arg As Object)
            ' Without a SearchZipCompleted handler the results are discarded here.
            If (Not (Me.SearchZipCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SearchZipCompleted(Me, New SearchZipCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' As with the code lookups, SearchZip1 travels as an element named SearchZip, and Count is
        ''' both sent and overwritten.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://geocoding.example/GCWS/CountAddressByZip", RequestNamespace:="http://geocoding.example/GCWS", ResponseNamespace:="http://geocoding.example/GCWS", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CountAddressByZip(ByVal Environ As Environ, ByVal Param As CommonParam, <System.Xml.Serialization.XmlElementAttribute("SearchZip")> ByVal SearchZip1 As String, ByRef Count As Integer, ByRef GeoInfo As GeoInfo) As Integer
            ' Count goes out with the request alongside the SearchZip element.
            Dim results() As Object = Me.Invoke("CountAddressByZip", New Object() {Environ, Param, SearchZip1, Count, GeoInfo})
            ' Example: a call with Count = 0 sends 0. If the response carries 37, Count becomes
            ' 37.
            Count = CType(results(1),Integer)
            GeoInfo = CType(results(2),GeoInfo)
            ' The Integer return value at results(0) is kept apart from Count at results(1).
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Count is passed by value here, so the caller's variable never changes. The new count is
        ''' at Results(1) of the completion arguments.
        ''' </summary>
        Public Overloads Sub CountAddressByZipAsync(ByVal Environ As Environ, ByVal Param As CommonParam, ByVal SearchZip1 As String, ByVal Count As Integer, ByVal GeoInfo As GeoInfo)
            Me.CountAddressByZipAsync(Environ, Param, SearchZip1, Count, GeoInfo, Nothing)
        End Sub
        
        Public Overloads Sub CountAddressByZipAsync(ByVal Environ As Environ, ByVal Param As CommonParam, ByVal SearchZip1 As String, ByVal Count As Integer, ByVal GeoInfo As GeoInfo, ByVal userState As Object)
            If (Me.CountAddressByZipOperationCompleted Is Nothing) Then
                Me.CountAddressByZipOperationCompleted = AddressOf Me.OnCountAddressByZipOperationCompleted
            End If
            ' SearchZip1 is still written as an element named SearchZip, because the rename on the
            ' blocking method's parameter governs background requests too.
            Me.InvokeAsync("CountAddressByZip", New Object() {Environ, Param, SearchZip1, Count, GeoInfo}, Me.CountAddressByZipOperationCompleted, userState)
        End Sub
        
        Private Sub OnCountAddressByZipOperationCompleted(ByVal arg As Object)
            If (Not (Me.CountAddressByZipCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Results array passed on here holds the return value, Count and GeoInfo in
                ' that order.
                RaiseEvent CountAddressByZipCompleted(Me, New CountAddressByZipCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' SearchZip1 travels as SearchZip again. This time the response returns a ZipItem array in
        ''' Items rather than a count.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://geocoding.example/GCWS/EnumAddressByZip", RequestNamespace:="http://geocoding.example/GCWS", ResponseNamespace:="http://geocoding.example/GCWS", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function EnumAddressByZip(ByVal Environ As Environ, ByVal Param As CommonParam, <System.Xml.Serialization.XmlElementAttribute("SearchZip")> ByVal SearchZip1 As String, <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> ByRef Items() As ZipItem, ByRef GeoInfo As GeoInfo) As Integer
            Dim results() As Object = Me.Invoke("EnumAddressByZip", New Object() {Environ, Param, SearchZip1, Items, GeoInfo})
            ' The caller's Items variable now points to the ZipItem array from the response.
            Items = CType(results(1),ZipItem())
            GeoInfo = CType(results(2),GeoInfo)
            ' The return value is read after both ByRef values are assigned.
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub EnumAddressByZipAsync(ByVal Environ As Environ, ByVal Param As CommonParam, ByVal SearchZip1 As String, ByVal Items() As ZipItem, ByVal GeoInfo As GeoInfo)
            Me.EnumAddressByZipAsync(Environ, Param, SearchZip1, Items, GeoInfo, Nothing)
        End Sub
        
        ''' <summary>
        ''' Items and GeoInfo are sent by value, and their updates arrive only through the
        ''' completion event's Results.
        ''' </summary>
        Public Overloads Sub EnumAddressByZipAsync(ByVal Environ As Environ, ByVal Param As CommonParam, ByVal SearchZip1 As String, ByVal Items() As ZipItem, ByVal GeoInfo As GeoInfo, ByVal userState As Object)
            If (Me.EnumAddressByZipOperationCompleted Is Nothing) Then
                Me.EnumAddressByZipOperationCompleted = AddressOf Me.OnEnumAddressByZipOperationCompleted
            End If
            ' The string and the argument order must match the blocking EnumAddressByZip.
            Me.InvokeAsync("EnumAddressByZip", New Object() {Environ, Param, SearchZip1, Items, GeoInfo}, Me.EnumAddressByZipOperationCompleted, userState)
        End Sub
        
        Private Sub OnEnumAddressByZipOperationCompleted(ByVal arg As Object)
            ' Without an EnumAddressByZipCompleted handler the results are discarded here.
            If (Not (Me.EnumAddressByZipCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent EnumAddressByZipCompleted(Me, New EnumAddressByZipCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' SOAPAction for GetGCWSMessage. Environ and MsgNumber travel as child elements named
        ''' after the parameters.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://geocoding.example/GCWS/GetGCWSMessage", RequestNamespace:="http://geocoding.example/GCWS", ResponseNamespace:="http://geocoding.example/GCWS", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetGCWSMessage(ByVal Environ As Environ, ByVal MsgNumber As Integer) As String
            ' There are no ByRef parameters, so the response carries only the message string at
            ' index 0.
            Dim results() As Object = Me.Invoke("GetGCWSMessage", New Object() {Environ, MsgNumber})
            ' results(0) is the message string and the only element of the results array.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' This forwards with Nothing as userState.
        ''' </summary>
        Public Overloads Sub GetGCWSMessageAsync(ByVal Environ As Environ, ByVal MsgNumber As Integer)
            Me.GetGCWSMessageAsync(Environ, MsgNumber, Nothing)
        End Sub
        
        ''' <summary>
        ''' Both arguments are ByVal already, so this overload has the same parameters as the
        ''' blocking method plus userState.
        ''' </summary>
        Public Overloads Sub GetGCWSMessageAsync(ByVal Environ As Environ, ByVal MsgNumber As Integer, ByVal userState As Object)
            If (Me.GetGCWSMessageOperationCompleted Is Nothing) Then
                Me.GetGCWSMessageOperationCompleted = AddressOf Me.OnGetGCWSMessageOperationCompleted
            End If
            ' The string and the argument order must match the blocking GetGCWSMessage.
            Me.InvokeAsync("GetGCWSMessage", New Object() {Environ, MsgNumber}, Me.GetGCWSMessageOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetGCWSMessageOperationCompleted(ByVal arg As Object)
            ' The Results array passed on here holds only the message string at index 0.
            If (Not (Me.GetGCWSMessageCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetGCWSMessageCompleted(Me, New GetGCWSMessageCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Cancels only the pending call started with this same userState object, whose completion
        ''' event then reports Cancelled.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' This only forwards to the base method. Code that calls CancelAsync through a
            ' base-typed reference reaches the same base method, so both paths behave alike.
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Decides only whether an address counts as local. The constructor and the Url setter use
        ''' the result to switch default credentials.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A Url of Nothing returns False before any Uri is built, so it never counts as local.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A string that is not an absolute URI makes the System.Uri constructor throw
            ' UriFormatException, which reaches the caller of the constructor or of the Url
            ' setter.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                ' Only a localhost address on port 1024 or above reaches here.
                Return true
            End If
            ' Every other absolute URI, including localhost on the default port 80, ends here.
            Return false
        End Function
    End Class
    
End Namespace
