Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace wsw

''' <summary>
''' The binding namespace must equal the namespace used in every method attribute below. XmlInclude
''' names types the serializer must know even though no method signature mentions them, so they can
''' be written or read where another declared type is expected.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Web.Services.WebServiceBindingAttribute(Name:="ServiceSoap", [Namespace]:="http://ar.gov.afip.dif.FEV1/"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(FEDetResponse)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(FECabResponse)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(FEDetRequest)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(FECabRequest))>  _
Public Class Service
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    ''' <summary>
    ''' There is one completion delegate per operation, each filled the first time its ...Async
    ''' method runs.
    ''' </summary>
    Private FECAESolicitarOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' Completion callback for FECompTotXRequestAsync only. It is created on that method's first
    ''' run, points at OnFECompTotXRequestOperationCompleted, and is never reset to Nothing
    ''' afterwards, so every later call reuses it.
    ''' </summary>
    Private FECompTotXRequestOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' Stays Nothing until FEDummyAsync first runs. That Nothing test alone decides whether the
    ''' delegate is built, so pointing this field at another target would send FEDummy completions
    ''' there instead.
    ''' </summary>
    Private FEDummyOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' One delegate serves every pending FECompUltimoAutorizadoAsync call at once. Completions stay
    ''' apart because each arrives with its own InvokeCompletedEventArgs and userState.
    ''' </summary>
    Private FECompUltimoAutorizadoOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' FECompConsultarAsync binds this to OnFECompConsultarOperationCompleted the first time it
    ''' runs.
    ''' </summary>
    Private FECompConsultarOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' FECAEARegInformativoAsync binds this to OnFECAEARegInformativoOperationCompleted the first
    ''' time it runs.
    ''' </summary>
    Private FECAEARegInformativoOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' This is a separate field from FECAESolicitarOperationCompleted despite the similar name.
    ''' Pointing either field at the other's handler would raise the wrong completed event for that
    ''' operation.
    ''' </summary>
    Private FECAEASolicitarOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' Belongs to FECAEASinMovimientoConsultarAsync. The Informar operation below keeps its own
    ''' field and handler.
    ''' </summary>
    Private FECAEASinMovimientoConsultarOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' Used by FECAEASinMovimientoInformarAsync and
    ''' OnFECAEASinMovimientoInformarOperationCompleted.
    ''' </summary>
    Private FECAEASinMovimientoInformarOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' FECAEAConsultarAsync fills this. It is kept apart from the FECAEASolicitar delegate even
    ''' though both operations take and return the same types.
    ''' </summary>
    Private FECAEAConsultarOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' FEParamGetCotizacionAsync fills this on first use.
    ''' </summary>
    Private FEParamGetCotizacionOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' FEParamGetTiposTributosAsync fills this, and like the other FEParamGet fields it lives as
    ''' long as this client object.
    ''' </summary>
    Private FEParamGetTiposTributosOperationCompleted As System.Threading.SendOrPostCallback
    
    Private FEParamGetTiposMonedasOperationCompleted As System.Threading.SendOrPostCallback
    
    Private FEParamGetTiposIvaOperationCompleted As System.Threading.SendOrPostCallback
    
    Private FEParamGetTiposOpcionalOperationCompleted As System.Threading.SendOrPostCallback
    
    Private FEParamGetTiposConceptoOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' Bound to OnFEParamGetPtosVentaOperationCompleted by FEParamGetPtosVentaAsync.
    ''' </summary>
    Private FEParamGetPtosVentaOperationCompleted As System.Threading.SendOrPostCallback
    
    Private FEParamGetTiposCbteOperationCompleted As System.Threading.SendOrPostCallback
    
    Private FEParamGetTiposDocOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' This is the last completion delegate field. Each field above is used by exactly one ...Async
    ''' method and names exactly one On...OperationCompleted handler.
    ''' </summary>
    Private FEParamGetTiposPaisesOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' Records whether UseDefaultCredentials was chosen by a caller, as opposed to set by New for a
    ''' local-host address.
    ''' </summary>
    Private useDefaultCredentialsSetExplicitly As Boolean
    
    ''' <summary>
    ''' The address comes from application settings. A local-host address on a high port gets
    ''' default Windows credentials, and the Url setter may later reset them.
    ''' </summary>
    Public Sub New()
        ' This must stay the first statement. VB allows the base constructor call only there, and
        ' the Url and credential properties used below belong to the base object it initializes.
        MyBase.New
        ' The assignment goes through the Shadows Url setter. Its reset test reads the base Url
        ' from before this assignment and finds the tracking flag still at its default False. If
        ' the setting holds Nothing, the check below returns False and the Else branch runs.
        Me.Url = My.MySettings.Default.ZENVELIN_wsw_Service
        ' Parses the address just stored. Example: a setting with host localhost and port 8080
        ' takes the Then branch, while the same host on port 80, or any other host, takes the Else
        ' branch.
        If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
            ' Goes through the Shadows UseDefaultCredentials setter, which also sets the tracking
            ' flag to True as a side effect.
            Me.UseDefaultCredentials = true
            ' This must follow the line above, because it undoes the True the setter just wrote so
            ' that this default counts as automatic. Swapping the two lines would leave the flag
            ' True, and the later Url reset would never happen.
            Me.useDefaultCredentialsSetExplicitly = false
        Else
            ' Marking a non-local start as explicit means the reset in the Url setter can only
            ' affect a client that began on the local host and never had its credentials set
            ' directly.
            Me.useDefaultCredentialsSetExplicitly = true
        End If
    End Sub
    
    ''' <summary>
    ''' Shadows hides the base property instead of overriding it. The credential tracking therefore
    ''' runs only when Url is reached through a Service reference; code holding the object as
    ''' SoapHttpClientProtocol sets the base Url directly and skips the reset.
    ''' </summary>
    Public Shadows Property Url() As String
        Get
            ' Reads straight from the base. Only writes take part in the credential tracking.
            Return MyBase.Url
        End Get
        Set
            ' The reset needs all three tests to hold. Example: a client starts on localhost port
            ' 8080 with the flag False, and a remote host is then set; the last test gives False,
            ' so credentials are turned off. Moving to localhost port 9000 instead leaves them on.
            ' Because AndAlso short-circuits, the new value is parsed only when the first two
            ' tests pass.
            If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                        AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                        AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                ' Writes the base property, not the Shadows one, so the flag stays False. Once the
                ' address below is non-local, the first test fails on every later change, so
                ' default credentials are not turned back on even if Url later returns to
                ' localhost.
                MyBase.UseDefaultCredentials = false
            End If
            ' Stored after the test, because the test needs the old address from MyBase.Url.
            MyBase.Url = value
        End Set
    End Property
    
    ''' <summary>
    ''' The same Shadows rule applies here: an assignment made through a base-class reference does
    ''' not set the explicit flag, so a later Url change may still clear the value.
    ''' </summary>
    Public Shadows Property UseDefaultCredentials() As Boolean
        Get
            ' Reads the base value, which New, the Url setter's reset, or code holding a
            ' base-class reference may have set.
            Return MyBase.UseDefaultCredentials
        End Get
        Set
            ' The base value is set first. The setter does no check against Url, so a caller may
            ' turn default credentials on for a remote address too.
            MyBase.UseDefaultCredentials = value
            ' Any direct assignment marks the choice as explicit, even one that repeats the
            ' current value. After that, changing Url never resets it.
            Me.useDefaultCredentialsSetExplicitly = true
        End Set
    End Property
    
    ''' <summary>
    ''' These events fire only for calls started through the matching ...Async method. The blocking
    ''' methods never raise them.
    ''' </summary>
    Public Event FECAESolicitarCompleted As FECAESolicitarCompletedEventHandler
    
    ''' <summary>
    ''' Handlers get FECompTotXRequestCompletedEventArgs built from the raw Results array of one
    ''' FECompTotXRequestAsync call.
    ''' </summary>
    Public Event FECompTotXRequestCompleted As FECompTotXRequestCompletedEventHandler
    
    ''' <summary>
    ''' Raised only when an FEDummyAsync call finishes and at least one handler is attached at that
    ''' moment.
    ''' </summary>
    Public Event FEDummyCompleted As FEDummyCompletedEventHandler
    
    ''' <summary>
    ''' A handler attached after FECompUltimoAutorizadoAsync was started still receives that call's
    ''' completion, because the handler list is read only when the call finishes.
    ''' </summary>
    Public Event FECompUltimoAutorizadoCompleted As FECompUltimoAutorizadoCompletedEventHandler
    
    ''' <summary>
    ''' Raised from OnFECompConsultarOperationCompleted on the synchronization context captured by
    ''' FECompConsultarAsync.
    ''' </summary>
    Public Event FECompConsultarCompleted As FECompConsultarCompletedEventHandler
    
    ''' <summary>
    ''' The sender is this Service instance, so one handler can serve several clients and tell them
    ''' apart by sender.
    ''' </summary>
    Public Event FECAEARegInformativoCompleted As FECAEARegInformativoCompletedEventHandler
    
    ''' <summary>
    ''' Its args carry the same Error, Cancelled and UserState values as the
    ''' InvokeCompletedEventArgs the base class produced.
    ''' </summary>
    Public Event FECAEASolicitarCompleted As FECAEASolicitarCompletedEventHandler
    
    Public Event FECAEASinMovimientoConsultarCompleted As FECAEASinMovimientoConsultarCompletedEventHandler
    
    Public Event FECAEASinMovimientoInformarCompleted As FECAEASinMovimientoInformarCompletedEventHandler
    
    ''' <summary>
    ''' Shares its response type with FECAEASolicitarCompleted but is raised only for
    ''' FECAEAConsultarAsync calls.
    ''' </summary>
    Public Event FECAEAConsultarCompleted As FECAEAConsultarCompletedEventHandler
    
    ''' <summary>
    ''' Raised for FEParamGetCotizacionAsync. The MonId sent is not part of the args, so a handler
    ''' that needs it must receive it as userState.
    ''' </summary>
    Public Event FEParamGetCotizacionCompleted As FEParamGetCotizacionCompletedEventHandler
    
    Public Event FEParamGetTiposTributosCompleted As FEParamGetTiposTributosCompletedEventHandler
    
    Public Event FEParamGetTiposMonedasCompleted As FEParamGetTiposMonedasCompletedEventHandler
    
    Public Event FEParamGetTiposIvaCompleted As FEParamGetTiposIvaCompletedEventHandler
    
    Public Event FEParamGetTiposOpcionalCompleted As FEParamGetTiposOpcionalCompletedEventHandler
    
    Public Event FEParamGetTiposConceptoCompleted As FEParamGetTiposConceptoCompletedEventHandler
    
    ''' <summary>
    ''' Several FEParamGetPtosVentaAsync calls may be pending at once. Each raises this event
    ''' separately and is matched by its userState.
    ''' </summary>
    Public Event FEParamGetPtosVentaCompleted As FEParamGetPtosVentaCompletedEventHandler
    
    Public Event FEParamGetTiposCbteCompleted As FEParamGetTiposCbteCompletedEventHandler
    
    Public Event FEParamGetTiposDocCompleted As FEParamGetTiposDocCompletedEventHandler
    
    ''' <summary>
    ''' This is the last of the completion events. Each event above is paired with one
    ''' On...OperationCompleted method and one delegate field.
    ''' </summary>
    Public Event FEParamGetTiposPaisesCompleted As FEParamGetTiposPaisesCompletedEventHandler
    
    ''' <summary>
    ''' The SOAP action URI and the request and response namespaces must match the service exactly.
    ''' A mismatch only shows up at run time.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ar.gov.afip.dif.FEV1/FECAESolicitar", RequestNamespace:="http://ar.gov.afip.dif.FEV1/", ResponseNamespace:="http://ar.gov.afip.dif.FEV1/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function FECAESolicitar(ByVal Auth As FEAuthRequest, ByVal FeCAEReq As FECAERequest) As FECAEResponse
        ' With the Wrapped style, the parameter names Auth and FeCAEReq become the XML element
        ' names inside the request, so renaming them changes the message the service receives. The
        ' array must list values in the method's parameter order. The string must match this
        ' method's own name, because Invoke finds the SOAP mapping by that name. The call blocks,
        ' and transport and SOAP faults surface here as exceptions.
        Dim results() As Object = Me.Invoke("FECAESolicitar", New Object() {Auth, FeCAEReq})
        ' The response's single wrapped return element arrives as the first result.
        Return CType(results(0),FECAEResponse)
    End Function
    
    ''' <summary>
    ''' This overload passes Nothing as userState.
    ''' </summary>
    Public Overloads Sub FECAESolicitarAsync(ByVal Auth As FEAuthRequest, ByVal FeCAEReq As FECAERequest)
        ' Calls started through this overload cannot be told apart in the completed event, because
        ' every one of them reports UserState Nothing.
        Me.FECAESolicitarAsync(Auth, FeCAEReq, Nothing)
    End Sub
    
    ''' <summary>
    ''' Returns before the service replies. The result reaches callers only through
    ''' FECAESolicitarCompleted.
    ''' </summary>
    Public Overloads Sub FECAESolicitarAsync(ByVal Auth As FEAuthRequest, ByVal FeCAEReq As FECAERequest, ByVal userState As Object)
        ' The completion delegate is created on first use and reused for every later call of this
        ' operation.
        If (Me.FECAESolicitarOperationCompleted Is Nothing) Then
            ' AddressOf binds to this instance's handler, so completions of calls started here go
            ' back to this object's event.
            Me.FECAESolicitarOperationCompleted = AddressOf Me.OnFECAESolicitarOperationCompleted
        End If
        ' InvokeAsync returns at once. A non-Nothing userState must differ from that of every call
        ' still pending, and it is the key CancelAsync uses. Completion is posted through the
        ' synchronization context captured at this point, so a call started on the Windows Forms
        ' UI thread reports back on that thread.
        Me.InvokeAsync("FECAESolicitar", New Object() {Auth, FeCAEReq}, Me.FECAESolicitarOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Receives the InvokeCompletedEventArgs that InvokeAsync passes to the delegate. It is typed
    ''' as Object because SendOrPostCallback takes a single Object.
    ''' </summary>
    Private Sub OnFECAESolicitarOperationCompleted(ByVal arg As Object)
        ' FECAESolicitarCompletedEvent is the event's backing field and is Nothing while no
        ' handler is attached. In that case the outcome of the call, including any error or
        ' cancellation, is dropped without notice.
        If (Not (Me.FECAESolicitarCompletedEvent) Is Nothing) Then
            ' The cast relies on InvokeAsync passing an InvokeCompletedEventArgs; any other
            ' argument would throw InvalidCastException here.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState are passed on unchanged, so handlers must
            ' check Error and Cancelled themselves.
            RaiseEvent FECAESolicitarCompleted(Me, New FECAESolicitarCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The action URI is the binding namespace plus the operation name. The namespaces here and on
    ''' the class attribute must stay equal.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ar.gov.afip.dif.FEV1/FECompTotXRequest", RequestNamespace:="http://ar.gov.afip.dif.FEV1/", ResponseNamespace:="http://ar.gov.afip.dif.FEV1/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function FECompTotXRequest(ByVal Auth As FEAuthRequest) As FERegXReqResponse
        ' Auth is the only parameter, so the array holds exactly one element.
        Dim results() As Object = Me.Invoke("FECompTotXRequest", New Object() {Auth})
        ' If the first result is Nothing, the cast passes it through as Nothing. A value of
        ' another type throws InvalidCastException.
        Return CType(results(0),FERegXReqResponse)
    End Function
    
    ''' <summary>
    ''' Starts FECompTotXRequest in the background with no userState.
    ''' </summary>
    Public Overloads Sub FECompTotXRequestAsync(ByVal Auth As FEAuthRequest)
        ' Forwards to the overload below with Nothing, which is then the UserState every handler
        ' sees for this call.
        Me.FECompTotXRequestAsync(Auth, Nothing)
    End Sub
    
    ''' <summary>
    ''' Follows the same pattern as FECAESolicitarAsync: build the delegate once, then start the
    ''' call and return.
    ''' </summary>
    Public Overloads Sub FECompTotXRequestAsync(ByVal Auth As FEAuthRequest, ByVal userState As Object)
        ' The field is Nothing only before the first call; after that the stored delegate is
        ' reused.
        If (Me.FECompTotXRequestOperationCompleted Is Nothing) Then
            Me.FECompTotXRequestOperationCompleted = AddressOf Me.OnFECompTotXRequestOperationCompleted
        End If
        ' The one-element array must match the blocking FECompTotXRequest, since both use the same
        ' mapping.
        Me.InvokeAsync("FECompTotXRequest", New Object() {Auth}, Me.FECompTotXRequestOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Runs once for each completed FECompTotXRequestAsync call, whether it succeeded or not.
    ''' </summary>
    Private Sub OnFECompTotXRequestOperationCompleted(ByVal arg As Object)
        ' With no handler attached, the Results and any Error from this call are discarded.
        If (Not (Me.FECompTotXRequestCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Me is passed as sender, so handlers shared across clients know which one finished.
            RaiseEvent FECompTotXRequestCompleted(Me, New FECompTotXRequestCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Uses the same namespaces as every other operation. Only the action's final segment and the
    ''' operation name differ.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ar.gov.afip.dif.FEV1/FEDummy", RequestNamespace:="http://ar.gov.afip.dif.FEV1/", ResponseNamespace:="http://ar.gov.afip.dif.FEV1/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function FEDummy() As DummyResponse
        ' New Object(-1) {} is an empty array, so this operation sends no parameters, not even
        ' Auth.
        Dim results() As Object = Me.Invoke("FEDummy", New Object(-1) {})
        ' DummyResponse is the only result. The call takes no Auth, so it can run before any
        ' authentication object exists.
        Return CType(results(0),DummyResponse)
    End Function
    
    ''' <summary>
    ''' Takes no parameters at all. Completion arrives only through FEDummyCompleted.
    ''' </summary>
    Public Overloads Sub FEDummyAsync()
        ' Passes Nothing as userState.
        Me.FEDummyAsync(Nothing)
    End Sub
    
    ''' <summary>
    ''' Takes only userState, since the operation has no parameters.
    ''' </summary>
    Public Overloads Sub FEDummyAsync(ByVal userState As Object)
        If (Me.FEDummyOperationCompleted Is Nothing) Then
            Me.FEDummyOperationCompleted = AddressOf Me.OnFEDummyOperationCompleted
        End If
        ' The same empty parameter array as the blocking call.
        Me.InvokeAsync("FEDummy", New Object(-1) {}, Me.FEDummyOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Called through FEDummyOperationCompleted after each FEDummyAsync call ends.
    ''' </summary>
    Private Sub OnFEDummyOperationCompleted(ByVal arg As Object)
        ' The check happens when the call completes, not when it starts.
        If (Not (Me.FEDummyCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Forwards the raw Results array, the same array whose first slot FEDummy casts to
            ' DummyResponse.
            RaiseEvent FEDummyCompleted(Me, New FEDummyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The action and the operation name both end in FECompUltimoAutorizado, matching the string
    ''' passed to Invoke below.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ar.gov.afip.dif.FEV1/FECompUltimoAutorizado", RequestNamespace:="http://ar.gov.afip.dif.FEV1/", ResponseNamespace:="http://ar.gov.afip.dif.FEV1/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function FECompUltimoAutorizado(ByVal Auth As FEAuthRequest, ByVal PtoVta As Integer, ByVal CbteTipo As Integer) As FERecuperaLastCbteResponse
        ' PtoVta and CbteTipo are both Integer, so swapping their order in this array would not
        ' fail. Each value would silently be sent under the other's element.
        Dim results() As Object = Me.Invoke("FECompUltimoAutorizado", New Object() {Auth, PtoVta, CbteTipo})
        ' The FERecuperaLastCbteResponse is the sole wrapped return element.
        Return CType(results(0),FERecuperaLastCbteResponse)
    End Function
    
    ''' <summary>
    ''' PtoVta and CbteTipo keep the same positions as in the blocking method.
    ''' </summary>
    Public Overloads Sub FECompUltimoAutorizadoAsync(ByVal Auth As FEAuthRequest, ByVal PtoVta As Integer, ByVal CbteTipo As Integer)
        ' Forwards the three values unchanged, with Nothing as userState.
        Me.FECompUltimoAutorizadoAsync(Auth, PtoVta, CbteTipo, Nothing)
    End Sub
    
    ''' <summary>
    ''' The Integer parameters are boxed into the Object array, and their positions decide the
    ''' element names they are sent under.
    ''' </summary>
    Public Overloads Sub FECompUltimoAutorizadoAsync(ByVal Auth As FEAuthRequest, ByVal PtoVta As Integer, ByVal CbteTipo As Integer, ByVal userState As Object)
        If (Me.FECompUltimoAutorizadoOperationCompleted Is Nothing) Then
            Me.FECompUltimoAutorizadoOperationCompleted = AddressOf Me.OnFECompUltimoAutorizadoOperationCompleted
        End If
        ' The array order must match the blocking FECompUltimoAutorizado, because both reach the
        ' same SOAP mapping by name.
        Me.InvokeAsync("FECompUltimoAutorizado", New Object() {Auth, PtoVta, CbteTipo}, Me.FECompUltimoAutorizadoOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises FECompUltimoAutorizadoCompleted only if a handler is attached when the call ends.
    ''' </summary>
    Private Sub OnFECompUltimoAutorizadoOperationCompleted(ByVal arg As Object)
        If (Not (Me.FECompUltimoAutorizadoCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent FECompUltimoAutorizadoCompleted(Me, New FECompUltimoAutorizadoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' With Literal use and the Wrapped style, the request body is one element named after the
    ''' operation, holding Auth and FeCompConsReq.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ar.gov.afip.dif.FEV1/FECompConsultar", RequestNamespace:="http://ar.gov.afip.dif.FEV1/", ResponseNamespace:="http://ar.gov.afip.dif.FEV1/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function FECompConsultar(ByVal Auth As FEAuthRequest, ByVal FeCompConsReq As FECompConsultaReq) As FECompConsultaResponse
        ' FeCompConsReq is the element name sent to the service; renaming the parameter changes
        ' the message.
        Dim results() As Object = Me.Invoke("FECompConsultar", New Object() {Auth, FeCompConsReq})
        ' The result is returned as-is after the cast; this class does no further checks on it.
        Return CType(results(0),FECompConsultaResponse)
    End Function
    
    ''' <summary>
    ''' Passes FeCompConsReq through unchanged, with userState Nothing.
    ''' </summary>
    Public Overloads Sub FECompConsultarAsync(ByVal Auth As FEAuthRequest, ByVal FeCompConsReq As FECompConsultaReq)
        Me.FECompConsultarAsync(Auth, FeCompConsReq, Nothing)
    End Sub
    
    ''' <summary>
    ''' Both parameters go into the array in signature order, as in the blocking call.
    ''' </summary>
    Public Overloads Sub FECompConsultarAsync(ByVal Auth As FEAuthRequest, ByVal FeCompConsReq As FECompConsultaReq, ByVal userState As Object)
        If (Me.FECompConsultarOperationCompleted Is Nothing) Then
            Me.FECompConsultarOperationCompleted = AddressOf Me.OnFECompConsultarOperationCompleted
        End If
        Me.InvokeAsync("FECompConsultar", New Object() {Auth, FeCompConsReq}, Me.FECompConsultarOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion handler for FECompConsultarAsync only.
    ''' </summary>
    Private Sub OnFECompConsultarOperationCompleted(ByVal arg As Object)
        If (Not (Me.FECompConsultarCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent FECompConsultarCompleted(Me, New FECompConsultarCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Returns an FECAEAResponse, a different type from the FECAEAGetResponse returned by
    ''' FECAEASolicitar and FECAEAConsultar.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ar.gov.afip.dif.FEV1/FECAEARegInformativo", RequestNamespace:="http://ar.gov.afip.dif.FEV1/", ResponseNamespace:="http://ar.gov.afip.dif.FEV1/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function FECAEARegInformativo(ByVal Auth As FEAuthRequest, ByVal FeCAEARegInfReq As FECAEARequest) As FECAEAResponse
        ' The parameter name FeCAEARegInfReq becomes the request element name, although its type
        ' FECAEARequest shares the CAEA request type.
        Dim results() As Object = Me.Invoke("FECAEARegInformativo", New Object() {Auth, FeCAEARegInfReq})
        Return CType(results(0),FECAEAResponse)
    End Function
    
    ''' <summary>
    ''' Passes the same two values as the blocking method, with userState Nothing.
    ''' </summary>
    Public Overloads Sub FECAEARegInformativoAsync(ByVal Auth As FEAuthRequest, ByVal FeCAEARegInfReq As FECAEARequest)
        Me.FECAEARegInformativoAsync(Auth, FeCAEARegInfReq, Nothing)
    End Sub
    
    ''' <summary>
    ''' A userState given here comes back unchanged in FECAEARegInformativoCompleted, so it can
    ''' carry the request for later matching.
    ''' </summary>
    Public Overloads Sub FECAEARegInformativoAsync(ByVal Auth As FEAuthRequest, ByVal FeCAEARegInfReq As FECAEARequest, ByVal userState As Object)
        If (Me.FECAEARegInformativoOperationCompleted Is Nothing) Then
            Me.FECAEARegInformativoOperationCompleted = AddressOf Me.OnFECAEARegInformativoOperationCompleted
        End If
        Me.InvokeAsync("FECAEARegInformativo", New Object() {Auth, FeCAEARegInfReq}, Me.FECAEARegInformativoOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Runs for each FECAEARegInformativoAsync completion.
    ''' </summary>
    Private Sub OnFECAEARegInformativoOperationCompleted(ByVal arg As Object)
        If (Not (Me.FECAEARegInformativoCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent FECAEARegInformativoCompleted(Me, New FECAEARegInformativoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Orden is declared Short, so a caller passing an Integer needs a narrowing conversion. With
    ''' Option Strict Off, a value such as 40000 throws OverflowException before the call is made.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ar.gov.afip.dif.FEV1/FECAEASolicitar", RequestNamespace:="http://ar.gov.afip.dif.FEV1/", ResponseNamespace:="http://ar.gov.afip.dif.FEV1/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function FECAEASolicitar(ByVal Auth As FEAuthRequest, ByVal Periodo As Integer, ByVal Orden As Short) As FECAEAGetResponse
        ' Orden is a Short, and its wire type follows that declaration. FECAEAConsultar takes the
        ' same Periodo and Orden pair and returns the same FECAEAGetResponse type.
        Dim results() As Object = Me.Invoke("FECAEASolicitar", New Object() {Auth, Periodo, Orden})
        ' The result type is shared with FECAEAConsultar, so a handler cannot tell the two apart
        ' by result type alone.
        Return CType(results(0),FECAEAGetResponse)
    End Function
    
    ''' <summary>
    ''' Passes Periodo then Orden, with Nothing as userState.
    ''' </summary>
    Public Overloads Sub FECAEASolicitarAsync(ByVal Auth As FEAuthRequest, ByVal Periodo As Integer, ByVal Orden As Short)
        Me.FECAEASolicitarAsync(Auth, Periodo, Orden, Nothing)
    End Sub
    
    Public Overloads Sub FECAEASolicitarAsync(ByVal Auth As FEAuthRequest, ByVal Periodo As Integer, ByVal Orden As Short, ByVal userState As Object)
        If (Me.FECAEASolicitarOperationCompleted Is Nothing) Then
            Me.FECAEASolicitarOperationCompleted = AddressOf Me.OnFECAEASolicitarOperationCompleted
        End If
        ' Periodo and Orden go in the same order as the blocking FECAEASolicitar.
        Me.InvokeAsync("FECAEASolicitar", New Object() {Auth, Periodo, Orden}, Me.FECAEASolicitarOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises FECAEASolicitarCompleted, not FECAESolicitarCompleted; the two handler sets are
    ''' independent.
    ''' </summary>
    Private Sub OnFECAEASolicitarOperationCompleted(ByVal arg As Object)
        If (Not (Me.FECAEASolicitarCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent FECAEASolicitarCompleted(Me, New FECAEASolicitarCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The action ends in FECAEASinMovimientoConsultar. Its Informar counterpart differs in
    ''' parameter order as well as action.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ar.gov.afip.dif.FEV1/FECAEASinMovimientoConsultar", RequestNamespace:="http://ar.gov.afip.dif.FEV1/", ResponseNamespace:="http://ar.gov.afip.dif.FEV1/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function FECAEASinMovimientoConsultar(ByVal Auth As FEAuthRequest, ByVal CAEA As String, ByVal PtoVta As Integer) As FECAEASinMovConsResponse
        ' Here CAEA comes before PtoVta. FECAEASinMovimientoInformar takes the same two values in
        ' the opposite order, and each array follows its own method's signature.
        Dim results() As Object = Me.Invoke("FECAEASinMovimientoConsultar", New Object() {Auth, CAEA, PtoVta})
        ' Casts to FECAEASinMovConsResponse, which differs from the FECAEASinMovResponse of the
        ' Informar operation.
        Return CType(results(0),FECAEASinMovConsResponse)
    End Function
    
    ''' <summary>
    ''' Keeps CAEA before PtoVta and passes Nothing as userState.
    ''' </summary>
    Public Overloads Sub FECAEASinMovimientoConsultarAsync(ByVal Auth As FEAuthRequest, ByVal CAEA As String, ByVal PtoVta As Integer)
        Me.FECAEASinMovimientoConsultarAsync(Auth, CAEA, PtoVta, Nothing)
    End Sub
    
    ''' <summary>
    ''' Starts the query and returns at once.
    ''' </summary>
    Public Overloads Sub FECAEASinMovimientoConsultarAsync(ByVal Auth As FEAuthRequest, ByVal CAEA As String, ByVal PtoVta As Integer, ByVal userState As Object)
        If (Me.FECAEASinMovimientoConsultarOperationCompleted Is Nothing) Then
            Me.FECAEASinMovimientoConsultarOperationCompleted = AddressOf Me.OnFECAEASinMovimientoConsultarOperationCompleted
        End If
        ' Keep CAEA before PtoVta, as in the blocking FECAEASinMovimientoConsultar.
        Me.InvokeAsync("FECAEASinMovimientoConsultar", New Object() {Auth, CAEA, PtoVta}, Me.FECAEASinMovimientoConsultarOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion handler for the Consultar operation only; the Informar operation has its own.
    ''' </summary>
    Private Sub OnFECAEASinMovimientoConsultarOperationCompleted(ByVal arg As Object)
        If (Not (Me.FECAEASinMovimientoConsultarCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent FECAEASinMovimientoConsultarCompleted(Me, New FECAEASinMovimientoConsultarCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Each operation needs its own action URI. Giving this method the Consultar action would send
    ''' the request to that operation instead.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ar.gov.afip.dif.FEV1/FECAEASinMovimientoInformar", RequestNamespace:="http://ar.gov.afip.dif.FEV1/", ResponseNamespace:="http://ar.gov.afip.dif.FEV1/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function FECAEASinMovimientoInformar(ByVal Auth As FEAuthRequest, ByVal PtoVta As Integer, ByVal CAEA As String) As FECAEASinMovResponse
        ' PtoVta comes before CAEA here, unlike FECAEASinMovimientoConsultar. Keep the array in
        ' this method's parameter order.
        Dim results() As Object = Me.Invoke("FECAEASinMovimientoInformar", New Object() {Auth, PtoVta, CAEA})
        ' The result type is FECAEASinMovResponse, without Cons in its name.
        Return CType(results(0),FECAEASinMovResponse)
    End Function
    
    ''' <summary>
    ''' Forwards PtoVta and CAEA in that order, with Nothing as userState.
    ''' </summary>
    Public Overloads Sub FECAEASinMovimientoInformarAsync(ByVal Auth As FEAuthRequest, ByVal PtoVta As Integer, ByVal CAEA As String)
        Me.FECAEASinMovimientoInformarAsync(Auth, PtoVta, CAEA, Nothing)
    End Sub
    
    Public Overloads Sub FECAEASinMovimientoInformarAsync(ByVal Auth As FEAuthRequest, ByVal PtoVta As Integer, ByVal CAEA As String, ByVal userState As Object)
        If (Me.FECAEASinMovimientoInformarOperationCompleted Is Nothing) Then
            Me.FECAEASinMovimientoInformarOperationCompleted = AddressOf Me.OnFECAEASinMovimientoInformarOperationCompleted
        End If
        ' Keep PtoVta before CAEA, as in the blocking FECAEASinMovimientoInformar.
        Me.InvokeAsync("FECAEASinMovimientoInformar", New Object() {Auth, PtoVta, CAEA}, Me.FECAEASinMovimientoInformarOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises FECAEASinMovimientoInformarCompleted if a handler is attached.
    ''' </summary>
    Private Sub OnFECAEASinMovimientoInformarOperationCompleted(ByVal arg As Object)
        If (Not (Me.FECAEASinMovimientoInformarCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent FECAEASinMovimientoInformarCompleted(Me, New FECAEASinMovimientoInformarCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ar.gov.afip.dif.FEV1/FECAEAConsultar", RequestNamespace:="http://ar.gov.afip.dif.FEV1/", ResponseNamespace:="http://ar.gov.afip.dif.FEV1/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function FECAEAConsultar(ByVal Auth As FEAuthRequest, ByVal Periodo As Integer, ByVal Orden As Short) As FECAEAGetResponse
        ' Same parameters and result type as FECAEASolicitar; only the operation name and SOAP
        ' action differ, so the string and attribute are what tell the two apart.
        Dim results() As Object = Me.Invoke("FECAEAConsultar", New Object() {Auth, Periodo, Orden})
        Return CType(results(0),FECAEAGetResponse)
    End Function
    
    ''' <summary>
    ''' Uses the same argument order as FECAEASolicitarAsync; only the operation started differs.
    ''' </summary>
    Public Overloads Sub FECAEAConsultarAsync(ByVal Auth As FEAuthRequest, ByVal Periodo As Integer, ByVal Orden As Short)
        Me.FECAEAConsultarAsync(Auth, Periodo, Orden, Nothing)
    End Sub
    
    Public Overloads Sub FECAEAConsultarAsync(ByVal Auth As FEAuthRequest, ByVal Periodo As Integer, ByVal Orden As Short, ByVal userState As Object)
        If (Me.FECAEAConsultarOperationCompleted Is Nothing) Then
            Me.FECAEAConsultarOperationCompleted = AddressOf Me.OnFECAEAConsultarOperationCompleted
        End If
        ' Periodo and Orden go in the same order as the blocking FECAEAConsultar.
        Me.InvokeAsync("FECAEAConsultar", New Object() {Auth, Periodo, Orden}, Me.FECAEAConsultarOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises FECAEAConsultarCompleted, which is separate from FECAEASolicitarCompleted though both
    ''' carry the same response type.
    ''' </summary>
    Private Sub OnFECAEAConsultarOperationCompleted(ByVal arg As Object)
        If (Not (Me.FECAEAConsultarCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent FECAEAConsultarCompleted(Me, New FECAEAConsultarCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' MonId is the only parameter besides Auth, and this class applies no check to it before
    ''' sending.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ar.gov.afip.dif.FEV1/FEParamGetCotizacion", RequestNamespace:="http://ar.gov.afip.dif.FEV1/", ResponseNamespace:="http://ar.gov.afip.dif.FEV1/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function FEParamGetCotizacion(ByVal Auth As FEAuthRequest, ByVal MonId As String) As FECotizacionResponse
        ' MonId is sent as the element named MonId.
        Dim results() As Object = Me.Invoke("FEParamGetCotizacion", New Object() {Auth, MonId})
        Return CType(results(0),FECotizacionResponse)
    End Function
    
    ''' <summary>
    ''' Sends MonId with Nothing as userState.
    ''' </summary>
    Public Overloads Sub FEParamGetCotizacionAsync(ByVal Auth As FEAuthRequest, ByVal MonId As String)
        Me.FEParamGetCotizacionAsync(Auth, MonId, Nothing)
    End Sub
    
    ''' <summary>
    ''' Giving each pending call a distinct userState, such as its MonId when each call asks for a
    ''' different one, lets handlers match results to requests.
    ''' </summary>
    Public Overloads Sub FEParamGetCotizacionAsync(ByVal Auth As FEAuthRequest, ByVal MonId As String, ByVal userState As Object)
        If (Me.FEParamGetCotizacionOperationCompleted Is Nothing) Then
            Me.FEParamGetCotizacionOperationCompleted = AddressOf Me.OnFEParamGetCotizacionOperationCompleted
        End If
        Me.InvokeAsync("FEParamGetCotizacion", New Object() {Auth, MonId}, Me.FEParamGetCotizacionOperationCompleted, userState)
    End Sub
    
    Private Sub OnFEParamGetCotizacionOperationCompleted(ByVal arg As Object)
        If (Not (Me.FEParamGetCotizacionCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent FEParamGetCotizacionCompleted(Me, New FEParamGetCotizacionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' An Auth-only operation: the wrapped request holds just the Auth element.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ar.gov.afip.dif.FEV1/FEParamGetTiposTributos", RequestNamespace:="http://ar.gov.afip.dif.FEV1/", ResponseNamespace:="http://ar.gov.afip.dif.FEV1/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function FEParamGetTiposTributos(ByVal Auth As FEAuthRequest) As FETributoResponse
        ' Only Auth is sent, so this request differs from the others of its group only by
        ' operation name.
        Dim results() As Object = Me.Invoke("FEParamGetTiposTributos", New Object() {Auth})
        Return CType(results(0),FETributoResponse)
    End Function
    
    Public Overloads Sub FEParamGetTiposTributosAsync(ByVal Auth As FEAuthRequest)
        Me.FEParamGetTiposTributosAsync(Auth, Nothing)
    End Sub
    
    ''' <summary>
    ''' Uses the same lazy delegate set-up as the other Async methods, and the call then returns
    ''' before any reply.
    ''' </summary>
    Public Overloads Sub FEParamGetTiposTributosAsync(ByVal Auth As FEAuthRequest, ByVal userState As Object)
        If (Me.FEParamGetTiposTributosOperationCompleted Is Nothing) Then
            Me.FEParamGetTiposTributosOperationCompleted = AddressOf Me.OnFEParamGetTiposTributosOperationCompleted
        End If
        Me.InvokeAsync("FEParamGetTiposTributos", New Object() {Auth}, Me.FEParamGetTiposTributosOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Handler for FEParamGetTiposTributosAsync. It checks for attached handlers each time a call
    ''' completes.
    ''' </summary>
    Private Sub OnFEParamGetTiposTributosOperationCompleted(ByVal arg As Object)
        If (Not (Me.FEParamGetTiposTributosCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent FEParamGetTiposTributosCompleted(Me, New FEParamGetTiposTributosCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Another Auth-only query. The FEParamGet operations from here down repeat this pattern, each
    ''' differing only in name, action and result type.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ar.gov.afip.dif.FEV1/FEParamGetTiposMonedas", RequestNamespace:="http://ar.gov.afip.dif.FEV1/", ResponseNamespace:="http://ar.gov.afip.dif.FEV1/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function FEParamGetTiposMonedas(ByVal Auth As FEAuthRequest) As MonedaResponse
        Dim results() As Object = Me.Invoke("FEParamGetTiposMonedas", New Object() {Auth})
        Return CType(results(0),MonedaResponse)
    End Function
    
    Public Overloads Sub FEParamGetTiposMonedasAsync(ByVal Auth As FEAuthRequest)
        Me.FEParamGetTiposMonedasAsync(Auth, Nothing)
    End Sub
    
    ''' <summary>
    ''' Starts this query, whose result is delivered to FEParamGetTiposMonedasCompleted handlers.
    ''' </summary>
    Public Overloads Sub FEParamGetTiposMonedasAsync(ByVal Auth As FEAuthRequest, ByVal userState As Object)
        If (Me.FEParamGetTiposMonedasOperationCompleted Is Nothing) Then
            Me.FEParamGetTiposMonedasOperationCompleted = AddressOf Me.OnFEParamGetTiposMonedasOperationCompleted
        End If
        Me.InvokeAsync("FEParamGetTiposMonedas", New Object() {Auth}, Me.FEParamGetTiposMonedasOperationCompleted, userState)
    End Sub
    
    Private Sub OnFEParamGetTiposMonedasOperationCompleted(ByVal arg As Object)
        If (Not (Me.FEParamGetTiposMonedasCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent FEParamGetTiposMonedasCompleted(Me, New FEParamGetTiposMonedasCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ar.gov.afip.dif.FEV1/FEParamGetTiposIva", RequestNamespace:="http://ar.gov.afip.dif.FEV1/", ResponseNamespace:="http://ar.gov.afip.dif.FEV1/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function FEParamGetTiposIva(ByVal Auth As FEAuthRequest) As IvaTipoResponse
        Dim results() As Object = Me.Invoke("FEParamGetTiposIva", New Object() {Auth})
        Return CType(results(0),IvaTipoResponse)
    End Function
    
    Public Overloads Sub FEParamGetTiposIvaAsync(ByVal Auth As FEAuthRequest)
        Me.FEParamGetTiposIvaAsync(Auth, Nothing)
    End Sub
    
    ''' <summary>
    ''' A distinct userState for each pending call lets CancelAsync stop this query alone.
    ''' </summary>
    Public Overloads Sub FEParamGetTiposIvaAsync(ByVal Auth As FEAuthRequest, ByVal userState As Object)
        If (Me.FEParamGetTiposIvaOperationCompleted Is Nothing) Then
            Me.FEParamGetTiposIvaOperationCompleted = AddressOf Me.OnFEParamGetTiposIvaOperationCompleted
        End If
        Me.InvokeAsync("FEParamGetTiposIva", New Object() {Auth}, Me.FEParamGetTiposIvaOperationCompleted, userState)
    End Sub
    
    Private Sub OnFEParamGetTiposIvaOperationCompleted(ByVal arg As Object)
        If (Not (Me.FEParamGetTiposIvaCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent FEParamGetTiposIvaCompleted(Me, New FEParamGetTiposIvaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ar.gov.afip.dif.FEV1/FEParamGetTiposOpcional", RequestNamespace:="http://ar.gov.afip.dif.FEV1/", ResponseNamespace:="http://ar.gov.afip.dif.FEV1/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function FEParamGetTiposOpcional(ByVal Auth As FEAuthRequest) As OpcionalTipoResponse
        Dim results() As Object = Me.Invoke("FEParamGetTiposOpcional", New Object() {Auth})
        Return CType(results(0),OpcionalTipoResponse)
    End Function
    
    Public Overloads Sub FEParamGetTiposOpcionalAsync(ByVal Auth As FEAuthRequest)
        Me.FEParamGetTiposOpcionalAsync(Auth, Nothing)
    End Sub
    
    Public Overloads Sub FEParamGetTiposOpcionalAsync(ByVal Auth As FEAuthRequest, ByVal userState As Object)
        If (Me.FEParamGetTiposOpcionalOperationCompleted Is Nothing) Then
            Me.FEParamGetTiposOpcionalOperationCompleted = AddressOf Me.OnFEParamGetTiposOpcionalOperationCompleted
        End If
        Me.InvokeAsync("FEParamGetTiposOpcional", New Object() {Auth}, Me.FEParamGetTiposOpcionalOperationCompleted, userState)
    End Sub
    
    Private Sub OnFEParamGetTiposOpcionalOperationCompleted(ByVal arg As Object)
        If (Not (Me.FEParamGetTiposOpcionalCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent FEParamGetTiposOpcionalCompleted(Me, New FEParamGetTiposOpcionalCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ar.gov.afip.dif.FEV1/FEParamGetTiposConcepto", RequestNamespace:="http://ar.gov.afip.dif.FEV1/", ResponseNamespace:="http://ar.gov.afip.dif.FEV1/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function FEParamGetTiposConcepto(ByVal Auth As FEAuthRequest) As ConceptoTipoResponse
        Dim results() As Object = Me.Invoke("FEParamGetTiposConcepto", New Object() {Auth})
        Return CType(results(0),ConceptoTipoResponse)
    End Function
    
    Public Overloads Sub FEParamGetTiposConceptoAsync(ByVal Auth As FEAuthRequest)
        Me.FEParamGetTiposConceptoAsync(Auth, Nothing)
    End Sub
    
    ''' <summary>
    ''' Returns immediately; the ConceptoTipoResponse arrives through
    ''' FEParamGetTiposConceptoCompleted.
    ''' </summary>
    Public Overloads Sub FEParamGetTiposConceptoAsync(ByVal Auth As FEAuthRequest, ByVal userState As Object)
        If (Me.FEParamGetTiposConceptoOperationCompleted Is Nothing) Then
            Me.FEParamGetTiposConceptoOperationCompleted = AddressOf Me.OnFEParamGetTiposConceptoOperationCompleted
        End If
        Me.InvokeAsync("FEParamGetTiposConcepto", New Object() {Auth}, Me.FEParamGetTiposConceptoOperationCompleted, userState)
    End Sub
    
    Private Sub OnFEParamGetTiposConceptoOperationCompleted(ByVal arg As Object)
        If (Not (Me.FEParamGetTiposConceptoCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent FEParamGetTiposConceptoCompleted(Me, New FEParamGetTiposConceptoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ar.gov.afip.dif.FEV1/FEParamGetPtosVenta", RequestNamespace:="http://ar.gov.afip.dif.FEV1/", ResponseNamespace:="http://ar.gov.afip.dif.FEV1/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function FEParamGetPtosVenta(ByVal Auth As FEAuthRequest) As FEPtoVentaResponse
        ' Blocks until the FEPtoVentaResponse arrives or an exception is thrown.
        Dim results() As Object = Me.Invoke("FEParamGetPtosVenta", New Object() {Auth})
        Return CType(results(0),FEPtoVentaResponse)
    End Function
    
    Public Overloads Sub FEParamGetPtosVentaAsync(ByVal Auth As FEAuthRequest)
        Me.FEParamGetPtosVentaAsync(Auth, Nothing)
    End Sub
    
    Public Overloads Sub FEParamGetPtosVentaAsync(ByVal Auth As FEAuthRequest, ByVal userState As Object)
        If (Me.FEParamGetPtosVentaOperationCompleted Is Nothing) Then
            Me.FEParamGetPtosVentaOperationCompleted = AddressOf Me.OnFEParamGetPtosVentaOperationCompleted
        End If
        Me.InvokeAsync("FEParamGetPtosVenta", New Object() {Auth}, Me.FEParamGetPtosVentaOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion handler for FEParamGetPtosVentaAsync; nothing is raised when no handlers are
    ''' attached.
    ''' </summary>
    Private Sub OnFEParamGetPtosVentaOperationCompleted(ByVal arg As Object)
        If (Not (Me.FEParamGetPtosVentaCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent FEParamGetPtosVentaCompleted(Me, New FEParamGetPtosVentaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ar.gov.afip.dif.FEV1/FEParamGetTiposCbte", RequestNamespace:="http://ar.gov.afip.dif.FEV1/", ResponseNamespace:="http://ar.gov.afip.dif.FEV1/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function FEParamGetTiposCbte(ByVal Auth As FEAuthRequest) As CbteTipoResponse
        Dim results() As Object = Me.Invoke("FEParamGetTiposCbte", New Object() {Auth})
        Return CType(results(0),CbteTipoResponse)
    End Function
    
    Public Overloads Sub FEParamGetTiposCbteAsync(ByVal Auth As FEAuthRequest)
        Me.FEParamGetTiposCbteAsync(Auth, Nothing)
    End Sub
    
    Public Overloads Sub FEParamGetTiposCbteAsync(ByVal Auth As FEAuthRequest, ByVal userState As Object)
        If (Me.FEParamGetTiposCbteOperationCompleted Is Nothing) Then
            Me.FEParamGetTiposCbteOperationCompleted = AddressOf Me.OnFEParamGetTiposCbteOperationCompleted
        End If
        Me.InvokeAsync("FEParamGetTiposCbte", New Object() {Auth}, Me.FEParamGetTiposCbteOperationCompleted, userState)
    End Sub
    
    Private Sub OnFEParamGetTiposCbteOperationCompleted(ByVal arg As Object)
        If (Not (Me.FEParamGetTiposCbteCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent FEParamGetTiposCbteCompleted(Me, New FEParamGetTiposCbteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ar.gov.afip.dif.FEV1/FEParamGetTiposDoc", RequestNamespace:="http://ar.gov.afip.dif.FEV1/", ResponseNamespace:="http://ar.gov.afip.dif.FEV1/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function FEParamGetTiposDoc(ByVal Auth As FEAuthRequest) As DocTipoResponse
        Dim results() As Object = Me.Invoke("FEParamGetTiposDoc", New Object() {Auth})
        Return CType(results(0),DocTipoResponse)
    End Function
    
    Public Overloads Sub FEParamGetTiposDocAsync(ByVal Auth As FEAuthRequest)
        Me.FEParamGetTiposDocAsync(Auth, Nothing)
    End Sub
    
    Public Overloads Sub FEParamGetTiposDocAsync(ByVal Auth As FEAuthRequest, ByVal userState As Object)
        If (Me.FEParamGetTiposDocOperationCompleted Is Nothing) Then
            Me.FEParamGetTiposDocOperationCompleted = AddressOf Me.OnFEParamGetTiposDocOperationCompleted
        End If
        Me.InvokeAsync("FEParamGetTiposDoc", New Object() {Auth}, Me.FEParamGetTiposDocOperationCompleted, userState)
    End Sub
    
    Private Sub OnFEParamGetTiposDocOperationCompleted(ByVal arg As Object)
        If (Not (Me.FEParamGetTiposDocCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent FEParamGetTiposDocCompleted(Me, New FEParamGetTiposDocCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ar.gov.afip.dif.FEV1/FEParamGetTiposPaises", RequestNamespace:="http://ar.gov.afip.dif.FEV1/", ResponseNamespace:="http://ar.gov.afip.dif.FEV1/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function FEParamGetTiposPaises(ByVal Auth As FEAuthRequest) As FEPaisResponse
        ' As in every blocking method here, the cast expects the first result to be an
        ' FEPaisResponse or Nothing.
        Dim results() As Object = Me.Invoke("FEParamGetTiposPaises", New Object() {Auth})
        Return CType(results(0),FEPaisResponse)
    End Function
    
    Public Overloads Sub FEParamGetTiposPaisesAsync(ByVal Auth As FEAuthRequest)
        Me.FEParamGetTiposPaisesAsync(Auth, Nothing)
    End Sub
    
    Public Overloads Sub FEParamGetTiposPaisesAsync(ByVal Auth As FEAuthRequest, ByVal userState As Object)
        If (Me.FEParamGetTiposPaisesOperationCompleted Is Nothing) Then
            Me.FEParamGetTiposPaisesOperationCompleted = AddressOf Me.OnFEParamGetTiposPaisesOperationCompleted
        End If
        ' This is the last of the Async starters; its delegate field is
        ' FEParamGetTiposPaisesOperationCompleted.
        Me.InvokeAsync("FEParamGetTiposPaises", New Object() {Auth}, Me.FEParamGetTiposPaisesOperationCompleted, userState)
    End Sub
    
    Private Sub OnFEParamGetTiposPaisesOperationCompleted(ByVal arg As Object)
        If (Not (Me.FEParamGetTiposPaisesCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Raises the final completed event with the raw Results array and the call's status.
            RaiseEvent FEParamGetTiposPaisesCompleted(Me, New FEParamGetTiposPaisesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The base CancelAsync is protected; Shadows re-exposes it as public. Pass the same userState
    ''' object given to the ...Async call you want to cancel.
    ''' </summary>
    Public Shadows Sub CancelAsync(ByVal userState As Object)
        ' Calls started through the overloads without a userState all share Nothing as their key,
        ' so they cannot be cancelled one by one through this method.
        MyBase.CancelAsync(userState)
    End Sub
    
    ''' <summary>
    ''' Returns True for an absolute address whose host is localhost, in any letter case, on port
    ''' 1024 or above. New and the Url setter use the answer to decide on default credentials.
    ''' </summary>
    Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
        ' Nothing and the String.Empty instance return False without parsing.
        If ((url Is Nothing)  _
                    OrElse (url Is String.Empty)) Then
            ' An unset address counts as not local, so it never triggers default credentials or
            ' the reset.
            Return false
        End If
        ' A relative or malformed address makes this constructor throw UriFormatException, which
        ' then escapes from New or from the Url setter.
        Dim wsUri As System.Uri = New System.Uri(url)
        If ((wsUri.Port >= 1024)  _
                    AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
            ' True is returned only here, after both the port test and the host test pass.
            Return true
        End If
        ' Any other host, or localhost on a port below 1024, ends here.
        Return false
    End Function
End Class

End Namespace
