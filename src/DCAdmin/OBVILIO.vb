' Acts as a SOAP client for one remote service binding. Each operation has a blocking method that
' sends its arguments through the inherited Invoke and copies reply values back into its ByRef
' parameters. Each also has a pair of Async overloads that start the same request with
' InvokeAsync. An async reply flows from the base class into a private per-operation callback,
' which wraps it in an operation-specific event-args object and raises the matching public
' Completed event. The endpoint comes from application settings at construction, and the Url and
' UseDefaultCredentials properties share one private flag so that credentials switched on
' automatically for a localhost endpoint are switched off again when the address moves to another
' host.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace DCAdmin
    
    ''' <summary>
    ''' Ties the class to the SOAP binding named here. DebuggerStepThrough makes the debugger step
    ''' over these members instead of into them. The designer category keeps design tools from
    ''' opening the class on a designer surface.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="OBVILIOSoap", [Namespace]:="http://dcservice.example/DCADMIN")>  _
    Public Class OBVILIO
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Each OperationCompleted field holds the callback handed to InvokeAsync for one
        ''' operation. It starts as Nothing, is created on the first async call of that operation
        ''' and is reused by every later call.
        ''' </summary>
        Private GetUsableNWInfosOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetUsableDCServerOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetUsableGeoServerOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetUserInformationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetUserInformation2OperationCompleted As System.Threading.SendOrPostCallback
        
        Private VarifyStartInvokeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private NoticeEndInvokeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AddUserInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CheckSpeedChangeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SetDCListenerStatusOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetDCListenerStatusOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SetSpeedChangeStatusOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetSpeedChangeStatusOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True when UseDefaultCredentials counts as a deliberate choice. False only when the
        ''' constructor switched credentials on automatically for a local address. The Url setter
        ''' withdraws credentials only while this is False.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Reads the endpoint from the application settings, then records whether the credential
        ''' setting was automatic or deliberate.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' Assigning through Me.Url runs the shadowed setter below. Its first test looks at the
            ' previous base URL, and a Nothing URL makes the helper return False, so in that case
            ' the setter just stores the configured address.
            Me.Url = My.MySettings.Default.DcwsSampleSearchAddress_DCAdmin_OBVILIO
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' This reset must follow the assignment above, because the shadowed
                ' UseDefaultCredentials setter has just set the flag to True. Leaving it True
                ' would stop the Url setter from ever withdrawing these automatic credentials.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' A non-local configured address counts as a deliberate setting, so later Url
                ' changes never alter UseDefaultCredentials on this instance.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows rather than overrides, so the credential rule runs only for assignments made
        ''' through a reference typed as this class. A reference of the base type reaches the base
        ''' Url directly and skips the rule.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Example: built with a localhost address on port 8080, the client has
                ' UseDefaultCredentials True and the flag False. Setting Url to an address on
                ' another host then passes all three tests, so credentials are cleared before the
                ' new URL is stored. A move from one local address to another, or any change after
                ' a caller set UseDefaultCredentials, leaves credentials alone.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly so the flag stays False. Moving back to a
                    ' local address later does not turn credentials on again, because this setter
                    ' only ever clears them.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadowed so that any assignment made through this class is noticed and recorded.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Any assignment, even of the current value, marks the setting as deliberate. That
                ' permanently disables the automatic clearing in the Url setter for this instance.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Each Completed event is raised once for each finished async call of its operation. It
        ''' carries the reply values, any error, the cancelled state and the caller's userState. If
        ''' no handler is attached when the call finishes, that outcome is dropped.
        ''' </summary>
        Public Event GetUsableNWInfosCompleted As GetUsableNWInfosCompletedEventHandler
        
        Public Event GetUsableDCServerCompleted As GetUsableDCServerCompletedEventHandler
        
        Public Event GetUsableGeoServerCompleted As GetUsableGeoServerCompletedEventHandler
        
        Public Event GetUserInformationCompleted As GetUserInformationCompletedEventHandler
        
        Public Event GetUserInformation2Completed As GetUserInformation2CompletedEventHandler
        
        Public Event VarifyStartInvokeCompleted As VarifyStartInvokeCompletedEventHandler
        
        Public Event NoticeEndInvokeCompleted As NoticeEndInvokeCompletedEventHandler
        
        Public Event AddUserInfoCompleted As AddUserInfoCompletedEventHandler
        
        Public Event CheckSpeedChangeCompleted As CheckSpeedChangeCompletedEventHandler
        
        Public Event SetDCListenerStatusCompleted As SetDCListenerStatusCompletedEventHandler
        
        Public Event GetDCListenerStatusCompleted As GetDCListenerStatusCompletedEventHandler
        
        Public Event SetSpeedChangeStatusCompleted As SetSpeedChangeStatusCompletedEventHandler
        
        Public Event GetSpeedChangeStatusCompleted As GetSpeedChangeStatusCompletedEventHandler
        
        ''' <summary>
        ''' The SOAP action, namespaces, literal use and wrapped parameter style fix the wire
        ''' format. The request body is one element named after the operation, with one child per
        ''' parameter, named after that parameter and placed in declaration order. Renaming a
        ''' parameter or reordering the argument array changes the XML the service receives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://dcservice.example/DCADMIN/GetUsableNWInfos", RequestNamespace:="http://dcservice.example/DCADMIN", ResponseNamespace:="http://dcservice.example/DCADMIN", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetUsableNWInfos(ByVal Environ As Environ, ByRef NWInfos() As NWInfo) As Boolean
            ' Invoke finds the operation by this name among the methods of the class, so the
            ' string must match the method name. The returned array holds the Boolean result in
            ' slot 0, followed by each ByRef parameter's reply value in parameter order. NWInfos
            ' is therefore both sent and received.
            Dim results() As Object = Me.Invoke("GetUsableNWInfos", New Object() {Environ, NWInfos})
            ' The caller's array variable is replaced, not filled. Any other reference to the old
            ' array keeps the contents that were sent.
            NWInfos = CType(results(1),NWInfo())
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' The Async overloads take every ByRef value ByVal, because nothing can be written back
        ''' after the method has returned. Reply values reach the caller only through the Completed
        ''' event arguments. This overload passes Nothing as userState.
        ''' </summary>
        Public Overloads Sub GetUsableNWInfosAsync(ByVal Environ As Environ, ByVal NWInfos() As NWInfo)
            Me.GetUsableNWInfosAsync(Environ, NWInfos, Nothing)
        End Sub
        
        Public Overloads Sub GetUsableNWInfosAsync(ByVal Environ As Environ, ByVal NWInfos() As NWInfo, ByVal userState As Object)
            ' AddressOf builds a new delegate each time it runs, so the Nothing check keeps a
            ' single delegate per operation instead of creating one per call.
            If (Me.GetUsableNWInfosOperationCompleted Is Nothing) Then
                Me.GetUsableNWInfosOperationCompleted = AddressOf Me.OnGetUsableNWInfosOperationCompleted
            End If
            ' InvokeAsync returns at once. The base class later posts the callback through the
            ' synchronization context captured when the call started, so in a UI client the
            ' handlers run on the calling thread. Several calls can be outstanding at once, and
            ' giving each its own userState object is what lets CancelAsync pick out one of them.
            Me.InvokeAsync("GetUsableNWInfos", New Object() {Environ, NWInfos}, Me.GetUsableNWInfosOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetUsableNWInfosOperationCompleted(ByVal arg As Object)
            ' GetUsableNWInfosCompletedEvent is the hidden delegate field that Visual Basic
            ' declares behind the event. Testing it skips building event args when nobody listens,
            ' which also means the results and any error of that call are discarded.
            If (Not (Me.GetUsableNWInfosCompletedEvent) Is Nothing) Then
                ' The cast expects the InvokeCompletedEventArgs that InvokeAsync delivers. Its
                ' Results array uses the same slot layout as the array the synchronous Invoke
                ' returns.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetUsableNWInfosCompleted(Me, New GetUsableNWInfosCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://dcservice.example/DCADMIN/GetUsableDCServer", RequestNamespace:="http://dcservice.example/DCADMIN", ResponseNamespace:="http://dcservice.example/DCADMIN", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetUsableDCServer(ByRef Environ As Environ, ByVal NWInfo As NWInfo) As Boolean
            ' Here Environ is the in-out value, replaced by reply slot 1, while NWInfo is only
            ' sent. This is the reverse of GetUsableNWInfos, where Environ only goes out.
            Dim results() As Object = Me.Invoke("GetUsableDCServer", New Object() {Environ, NWInfo})
            Environ = CType(results(1),Environ)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' The Environ passed here is request data only. The updated Environ is found in the
        ''' Completed event arguments.
        ''' </summary>
        Public Overloads Sub GetUsableDCServerAsync(ByVal Environ As Environ, ByVal NWInfo As NWInfo)
            Me.GetUsableDCServerAsync(Environ, NWInfo, Nothing)
        End Sub
        
        Public Overloads Sub GetUsableDCServerAsync(ByVal Environ As Environ, ByVal NWInfo As NWInfo, ByVal userState As Object)
            If (Me.GetUsableDCServerOperationCompleted Is Nothing) Then
                Me.GetUsableDCServerOperationCompleted = AddressOf Me.OnGetUsableDCServerOperationCompleted
            End If
            Me.InvokeAsync("GetUsableDCServer", New Object() {Environ, NWInfo}, Me.GetUsableDCServerOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetUsableDCServerOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetUsableDCServerCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetUsableDCServerCompleted(Me, New GetUsableDCServerCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://dcservice.example/DCADMIN/GetUsableGeoServer", RequestNamespace:="http://dcservice.example/DCADMIN", ResponseNamespace:="http://dcservice.example/DCADMIN", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetUsableGeoServer(ByRef Environ As Environ) As Boolean
            ' The single argument both goes out and comes back. Afterwards the caller's variable
            ' refers to the object read from the reply, not to the one that was sent.
            Dim results() As Object = Me.Invoke("GetUsableGeoServer", New Object() {Environ})
            Environ = CType(results(1),Environ)
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub GetUsableGeoServerAsync(ByVal Environ As Environ)
            Me.GetUsableGeoServerAsync(Environ, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same pattern as the other operations: the delegate is created once, then InvokeAsync
        ''' runs with a one-element argument array.
        ''' </summary>
        Public Overloads Sub GetUsableGeoServerAsync(ByVal Environ As Environ, ByVal userState As Object)
            If (Me.GetUsableGeoServerOperationCompleted Is Nothing) Then
                Me.GetUsableGeoServerOperationCompleted = AddressOf Me.OnGetUsableGeoServerOperationCompleted
            End If
            Me.InvokeAsync("GetUsableGeoServer", New Object() {Environ}, Me.GetUsableGeoServerOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetUsableGeoServerOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetUsableGeoServerCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetUsableGeoServerCompleted(Me, New GetUsableGeoServerCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://dcservice.example/DCADMIN/GetUserInformation", RequestNamespace:="http://dcservice.example/DCADMIN", ResponseNamespace:="http://dcservice.example/DCADMIN", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetUserInformation(ByVal Environ As Environ, ByRef UserInformation As UserInformation) As Boolean
            ' Environ goes out only. UserInformation goes out and is replaced by reply slot 1.
            Dim results() As Object = Me.Invoke("GetUserInformation", New Object() {Environ, UserInformation})
            UserInformation = CType(results(1),UserInformation)
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub GetUserInformationAsync(ByVal Environ As Environ, ByVal UserInformation As UserInformation)
            Me.GetUserInformationAsync(Environ, UserInformation, Nothing)
        End Sub
        
        Public Overloads Sub GetUserInformationAsync(ByVal Environ As Environ, ByVal UserInformation As UserInformation, ByVal userState As Object)
            If (Me.GetUserInformationOperationCompleted Is Nothing) Then
                Me.GetUserInformationOperationCompleted = AddressOf Me.OnGetUserInformationOperationCompleted
            End If
            Me.InvokeAsync("GetUserInformation", New Object() {Environ, UserInformation}, Me.GetUserInformationOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetUserInformationOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetUserInformationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetUserInformationCompleted(Me, New GetUserInformationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://dcservice.example/DCADMIN/GetUserInformation2", RequestNamespace:="http://dcservice.example/DCADMIN", ResponseNamespace:="http://dcservice.example/DCADMIN", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetUserInformation2(ByVal Environ As Environ, ByRef UserInformation As UserInformation2) As Boolean
            ' Differs from GetUserInformation only in the UserInformation2 type and its own SOAP
            ' action. The XML child element is still named UserInformation, because the name comes
            ' from the parameter, not its type.
            Dim results() As Object = Me.Invoke("GetUserInformation2", New Object() {Environ, UserInformation})
            UserInformation = CType(results(1),UserInformation2)
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub GetUserInformation2Async(ByVal Environ As Environ, ByVal UserInformation As UserInformation2)
            Me.GetUserInformation2Async(Environ, UserInformation, Nothing)
        End Sub
        
        Public Overloads Sub GetUserInformation2Async(ByVal Environ As Environ, ByVal UserInformation As UserInformation2, ByVal userState As Object)
            If (Me.GetUserInformation2OperationCompleted Is Nothing) Then
                Me.GetUserInformation2OperationCompleted = AddressOf Me.OnGetUserInformation2OperationCompleted
            End If
            Me.InvokeAsync("GetUserInformation2", New Object() {Environ, UserInformation}, Me.GetUserInformation2OperationCompleted, userState)
        End Sub
        
        Private Sub OnGetUserInformation2OperationCompleted(ByVal arg As Object)
            If (Not (Me.GetUserInformation2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetUserInformation2Completed(Me, New GetUserInformation2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://dcservice.example/DCADMIN/VarifyStartInvoke", RequestNamespace:="http://dcservice.example/DCADMIN", ResponseNamespace:="http://dcservice.example/DCADMIN", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function VarifyStartInvoke(ByVal ServerKindCode As Integer, ByVal Command As String, ByVal Environ As Environ, ByVal SiteIP As String, ByRef ResultMessage As String, ByRef ParamList As String) As Boolean
            ' Six arguments go out in this order. The reply has three slots: 0 holds the Boolean,
            ' 1 ResultMessage and 2 ParamList, matching the order of the two ByRef parameters.
            Dim results() As Object = Me.Invoke("VarifyStartInvoke", New Object() {ServerKindCode, Command, Environ, SiteIP, ResultMessage, ParamList})
            ResultMessage = CType(results(1),String)
            ParamList = CType(results(2),String)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' ResultMessage and ParamList are reply values, yet whatever the caller passes for them is
        ''' still serialized into the request.
        ''' </summary>
        Public Overloads Sub VarifyStartInvokeAsync(ByVal ServerKindCode As Integer, ByVal Command As String, ByVal Environ As Environ, ByVal SiteIP As String, ByVal ResultMessage As String, ByVal ParamList As String)
            Me.VarifyStartInvokeAsync(ServerKindCode, Command, Environ, SiteIP, ResultMessage, ParamList, Nothing)
        End Sub
        
        Public Overloads Sub VarifyStartInvokeAsync(ByVal ServerKindCode As Integer, ByVal Command As String, ByVal Environ As Environ, ByVal SiteIP As String, ByVal ResultMessage As String, ByVal ParamList As String, ByVal userState As Object)
            If (Me.VarifyStartInvokeOperationCompleted Is Nothing) Then
                Me.VarifyStartInvokeOperationCompleted = AddressOf Me.OnVarifyStartInvokeOperationCompleted
            End If
            Me.InvokeAsync("VarifyStartInvoke", New Object() {ServerKindCode, Command, Environ, SiteIP, ResultMessage, ParamList}, Me.VarifyStartInvokeOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Unpacking mirrors the synchronous method: Results slot 1 holds ResultMessage and slot 2
        ''' holds ParamList, read through the typed event args.
        ''' </summary>
        Private Sub OnVarifyStartInvokeOperationCompleted(ByVal arg As Object)
            If (Not (Me.VarifyStartInvokeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent VarifyStartInvokeCompleted(Me, New VarifyStartInvokeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://dcservice.example/DCADMIN/NoticeEndInvoke", RequestNamespace:="http://dcservice.example/DCADMIN", ResponseNamespace:="http://dcservice.example/DCADMIN", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function NoticeEndInvoke(ByVal ServerKindCode As Integer, ByVal Command As String, ByVal Environ As Environ, ByVal SiteIP As String, ByRef ResultMessage As String) As Boolean
            ' Reply layout: slot 0 holds the Boolean and slot 1 ResultMessage. Unlike
            ' VarifyStartInvoke, there is no ParamList slot, so reading slot 2 would fail.
            Dim results() As Object = Me.Invoke("NoticeEndInvoke", New Object() {ServerKindCode, Command, Environ, SiteIP, ResultMessage})
            ResultMessage = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub NoticeEndInvokeAsync(ByVal ServerKindCode As Integer, ByVal Command As String, ByVal Environ As Environ, ByVal SiteIP As String, ByVal ResultMessage As String)
            Me.NoticeEndInvokeAsync(ServerKindCode, Command, Environ, SiteIP, ResultMessage, Nothing)
        End Sub
        
        Public Overloads Sub NoticeEndInvokeAsync(ByVal ServerKindCode As Integer, ByVal Command As String, ByVal Environ As Environ, ByVal SiteIP As String, ByVal ResultMessage As String, ByVal userState As Object)
            If (Me.NoticeEndInvokeOperationCompleted Is Nothing) Then
                Me.NoticeEndInvokeOperationCompleted = AddressOf Me.OnNoticeEndInvokeOperationCompleted
            End If
            Me.InvokeAsync("NoticeEndInvoke", New Object() {ServerKindCode, Command, Environ, SiteIP, ResultMessage}, Me.NoticeEndInvokeOperationCompleted, userState)
        End Sub
        
        Private Sub OnNoticeEndInvokeOperationCompleted(ByVal arg As Object)
            If (Not (Me.NoticeEndInvokeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent NoticeEndInvokeCompleted(Me, New NoticeEndInvokeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://dcservice.example/DCADMIN/AddUserInfo", RequestNamespace:="http://dcservice.example/DCADMIN", ResponseNamespace:="http://dcservice.example/DCADMIN", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddUserInfo(ByVal UserInfo As UserInfo) As Boolean
            ' There are no ByRef parameters, so the array has only slot 0, and the Boolean is the
            ' whole answer.
            Dim results() As Object = Me.Invoke("AddUserInfo", New Object() {UserInfo})
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub AddUserInfoAsync(ByVal UserInfo As UserInfo)
            Me.AddUserInfoAsync(UserInfo, Nothing)
        End Sub
        
        Public Overloads Sub AddUserInfoAsync(ByVal UserInfo As UserInfo, ByVal userState As Object)
            If (Me.AddUserInfoOperationCompleted Is Nothing) Then
                Me.AddUserInfoOperationCompleted = AddressOf Me.OnAddUserInfoOperationCompleted
            End If
            Me.InvokeAsync("AddUserInfo", New Object() {UserInfo}, Me.AddUserInfoOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' For this operation the event args have only the Boolean result to expose, besides error,
        ''' cancel and userState.
        ''' </summary>
        Private Sub OnAddUserInfoOperationCompleted(ByVal arg As Object)
            If (Not (Me.AddUserInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent AddUserInfoCompleted(Me, New AddUserInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://dcservice.example/DCADMIN/CheckSpeedChange", RequestNamespace:="http://dcservice.example/DCADMIN", ResponseNamespace:="http://dcservice.example/DCADMIN", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CheckSpeedChange(ByVal Environ As Environ, ByRef ResultMessage As String) As Boolean
            ' The reply's slot 1 replaces the caller's ResultMessage, so any text passed in is
            ' lost after the call.
            Dim results() As Object = Me.Invoke("CheckSpeedChange", New Object() {Environ, ResultMessage})
            ResultMessage = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub CheckSpeedChangeAsync(ByVal Environ As Environ, ByVal ResultMessage As String)
            Me.CheckSpeedChangeAsync(Environ, ResultMessage, Nothing)
        End Sub
        
        Public Overloads Sub CheckSpeedChangeAsync(ByVal Environ As Environ, ByVal ResultMessage As String, ByVal userState As Object)
            If (Me.CheckSpeedChangeOperationCompleted Is Nothing) Then
                Me.CheckSpeedChangeOperationCompleted = AddressOf Me.OnCheckSpeedChangeOperationCompleted
            End If
            Me.InvokeAsync("CheckSpeedChange", New Object() {Environ, ResultMessage}, Me.CheckSpeedChangeOperationCompleted, userState)
        End Sub
        
        Private Sub OnCheckSpeedChangeOperationCompleted(ByVal arg As Object)
            If (Not (Me.CheckSpeedChangeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CheckSpeedChangeCompleted(Me, New CheckSpeedChangeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://dcservice.example/DCADMIN/SetDCListenerStatus", RequestNamespace:="http://dcservice.example/DCADMIN", ResponseNamespace:="http://dcservice.example/DCADMIN", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SetDCListenerStatus(ByVal IP As String, ByVal Port As String, ByVal DCListenerStatus As Integer) As Boolean
            ' Port travels as a string and the status as an integer, and only the Boolean comes
            ' back.
            Dim results() As Object = Me.Invoke("SetDCListenerStatus", New Object() {IP, Port, DCListenerStatus})
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub SetDCListenerStatusAsync(ByVal IP As String, ByVal Port As String, ByVal DCListenerStatus As Integer)
            Me.SetDCListenerStatusAsync(IP, Port, DCListenerStatus, Nothing)
        End Sub
        
        Public Overloads Sub SetDCListenerStatusAsync(ByVal IP As String, ByVal Port As String, ByVal DCListenerStatus As Integer, ByVal userState As Object)
            If (Me.SetDCListenerStatusOperationCompleted Is Nothing) Then
                Me.SetDCListenerStatusOperationCompleted = AddressOf Me.OnSetDCListenerStatusOperationCompleted
            End If
            Me.InvokeAsync("SetDCListenerStatus", New Object() {IP, Port, DCListenerStatus}, Me.SetDCListenerStatusOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' A handler that needs to know whether the status was stored should check Error and
        ''' Cancelled before reading the result.
        ''' </summary>
        Private Sub OnSetDCListenerStatusOperationCompleted(ByVal arg As Object)
            If (Not (Me.SetDCListenerStatusCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SetDCListenerStatusCompleted(Me, New SetDCListenerStatusCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://dcservice.example/DCADMIN/GetDCListenerStatus", RequestNamespace:="http://dcservice.example/DCADMIN", ResponseNamespace:="http://dcservice.example/DCADMIN", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetDCListenerStatus(ByVal IP As String, ByVal Port As String, ByRef DCListenerStatus As Integer) As Boolean
            ' The current DCListenerStatus is sent as well. Reply slot 1 then overwrites it after
            ' CType converts the boxed reply to Integer.
            Dim results() As Object = Me.Invoke("GetDCListenerStatus", New Object() {IP, Port, DCListenerStatus})
            DCListenerStatus = CType(results(1),Integer)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' The DCListenerStatus argument here is request data only. The status read from the
        ''' service is in the Completed event arguments.
        ''' </summary>
        Public Overloads Sub GetDCListenerStatusAsync(ByVal IP As String, ByVal Port As String, ByVal DCListenerStatus As Integer)
            Me.GetDCListenerStatusAsync(IP, Port, DCListenerStatus, Nothing)
        End Sub
        
        Public Overloads Sub GetDCListenerStatusAsync(ByVal IP As String, ByVal Port As String, ByVal DCListenerStatus As Integer, ByVal userState As Object)
            If (Me.GetDCListenerStatusOperationCompleted Is Nothing) Then
                Me.GetDCListenerStatusOperationCompleted = AddressOf Me.OnGetDCListenerStatusOperationCompleted
            End If
            Me.InvokeAsync("GetDCListenerStatus", New Object() {IP, Port, DCListenerStatus}, Me.GetDCListenerStatusOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetDCListenerStatusOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetDCListenerStatusCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetDCListenerStatusCompleted(Me, New GetDCListenerStatusCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://dcservice.example/DCADMIN/SetSpeedChangeStatus", RequestNamespace:="http://dcservice.example/DCADMIN", ResponseNamespace:="http://dcservice.example/DCADMIN", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SetSpeedChangeStatus(ByVal Environ As Environ, ByVal SpeedChangeStatus As Integer) As Boolean
            ' Takes Environ where GetSpeedChangeStatus takes IP and Port, so the setter and the
            ' getter do not share an argument shape.
            Dim results() As Object = Me.Invoke("SetSpeedChangeStatus", New Object() {Environ, SpeedChangeStatus})
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub SetSpeedChangeStatusAsync(ByVal Environ As Environ, ByVal SpeedChangeStatus As Integer)
            Me.SetSpeedChangeStatusAsync(Environ, SpeedChangeStatus, Nothing)
        End Sub
        
        Public Overloads Sub SetSpeedChangeStatusAsync(ByVal Environ As Environ, ByVal SpeedChangeStatus As Integer, ByVal userState As Object)
            If (Me.SetSpeedChangeStatusOperationCompleted Is Nothing) Then
                Me.SetSpeedChangeStatusOperationCompleted = AddressOf Me.OnSetSpeedChangeStatusOperationCompleted
            End If
            Me.InvokeAsync("SetSpeedChangeStatus", New Object() {Environ, SpeedChangeStatus}, Me.SetSpeedChangeStatusOperationCompleted, userState)
        End Sub
        
        Private Sub OnSetSpeedChangeStatusOperationCompleted(ByVal arg As Object)
            If (Not (Me.SetSpeedChangeStatusCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SetSpeedChangeStatusCompleted(Me, New SetSpeedChangeStatusCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://dcservice.example/DCADMIN/GetSpeedChangeStatus", RequestNamespace:="http://dcservice.example/DCADMIN", ResponseNamespace:="http://dcservice.example/DCADMIN", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSpeedChangeStatus(ByVal IP As String, ByVal Port As String, ByRef SpeedChangeStatus As Integer) As Boolean
            ' Same shape as GetDCListenerStatus: IP and Port go out, and slot 1 replaces
            ' SpeedChangeStatus.
            Dim results() As Object = Me.Invoke("GetSpeedChangeStatus", New Object() {IP, Port, SpeedChangeStatus})
            SpeedChangeStatus = CType(results(1),Integer)
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub GetSpeedChangeStatusAsync(ByVal IP As String, ByVal Port As String, ByVal SpeedChangeStatus As Integer)
            Me.GetSpeedChangeStatusAsync(IP, Port, SpeedChangeStatus, Nothing)
        End Sub
        
        Public Overloads Sub GetSpeedChangeStatusAsync(ByVal IP As String, ByVal Port As String, ByVal SpeedChangeStatus As Integer, ByVal userState As Object)
            If (Me.GetSpeedChangeStatusOperationCompleted Is Nothing) Then
                Me.GetSpeedChangeStatusOperationCompleted = AddressOf Me.OnGetSpeedChangeStatusOperationCompleted
            End If
            ' The SpeedChangeStatus value passed in is serialized but plays no part in the reply.
            ' The value read from the service arrives in the event arguments.
            Me.InvokeAsync("GetSpeedChangeStatus", New Object() {IP, Port, SpeedChangeStatus}, Me.GetSpeedChangeStatusOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetSpeedChangeStatusOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetSpeedChangeStatusCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' This is the last per-operation callback. Every operation follows the same chain:
                ' Async overload, then InvokeAsync, then the private callback, then the public
                ' event.
                RaiseEvent GetSpeedChangeStatusCompleted(Me, New GetSpeedChangeStatusCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Forwards to the base cancellation, which matches outstanding calls by the userState
        ''' object given to an Async overload. A call started with Nothing as userState cannot be
        ''' picked out this way.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A Nothing URL returns False before parsing. Any other text goes to System.Uri, which
            ' throws UriFormatException for a string that is not an absolute URI, so a bad setting
            ' fails during construction.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
End Namespace
