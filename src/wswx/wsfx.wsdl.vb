' Client proxy that sends document-literal SOAP requests over HTTP for eighteen remote operations.
' Each operation is offered as a blocking function and as a pair of event-based asynchronous
' overloads. A blocking call hands the operation name and an argument array to the base Invoke and
' casts the first result. An asynchronous call hands the same pair to InvokeAsync with a lazily
' cached callback, which later raises the operation's Completed event. The endpoint is read from
' an application setting at construction. The shadowed Url and UseDefaultCredentials properties
' share one private flag, so credentials switched on automatically for a localhost endpoint are
' switched off again when the endpoint moves elsewhere, unless a caller set them directly.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace wswx

    ''' <summary>
    ''' The binding name and namespace declared here are repeated as the request and response
    ''' namespaces of every SoapDocumentMethod attribute below. The XML element names written on the
    ''' wire are built from these values, so all of them must keep matching the contract the service
    ''' publishes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Web.Services.WebServiceBindingAttribute(Name:="ServiceSoap", [Namespace]:="http://ar.gov.afip.dif.fexv1/")> _
    Public Class Service
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' Each of these eighteen fields holds one operation's completion delegate. A field stays
        ''' Nothing until that operation's first asynchronous call, and the same delegate is then
        ''' reused for every later call on this instance.
        ''' </summary>
        Private FEXAuthorizeOperationCompleted As System.Threading.SendOrPostCallback

        Private FEXGetCMPOperationCompleted As System.Threading.SendOrPostCallback

        Private FEXGetPARAM_Cbte_TipoOperationCompleted As System.Threading.SendOrPostCallback

        Private FEXGetPARAM_Tipo_ExpoOperationCompleted As System.Threading.SendOrPostCallback

        Private FEXGetPARAM_IncotermsOperationCompleted As System.Threading.SendOrPostCallback

        Private FEXGetPARAM_IdiomasOperationCompleted As System.Threading.SendOrPostCallback

        Private FEXGetPARAM_UMedOperationCompleted As System.Threading.SendOrPostCallback

        Private FEXGetPARAM_DST_paisOperationCompleted As System.Threading.SendOrPostCallback

        Private FEXGetPARAM_DST_CUITOperationCompleted As System.Threading.SendOrPostCallback

        Private FEXGetPARAM_MONOperationCompleted As System.Threading.SendOrPostCallback

        Private FEXGetPARAM_MON_CON_COTIZACIONOperationCompleted As System.Threading.SendOrPostCallback

        Private FEXGetLast_CMPOperationCompleted As System.Threading.SendOrPostCallback

        Private FEXDummyOperationCompleted As System.Threading.SendOrPostCallback

        Private FEXGetPARAM_CtzOperationCompleted As System.Threading.SendOrPostCallback

        Private FEXGetLast_IDOperationCompleted As System.Threading.SendOrPostCallback

        Private FEXGetPARAM_PtoVentaOperationCompleted As System.Threading.SendOrPostCallback

        Private FEXCheck_PermisoOperationCompleted As System.Threading.SendOrPostCallback

        Private FEXGetPARAM_OpcionalesOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' False only while UseDefaultCredentials holds a value the constructor picked by itself
        ''' for a localhost endpoint. Any assignment through the public property sets it True, and
        ''' from then on the Url setter never touches the credentials setting.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean

        '''<remarks/>
        Public Sub New()
            MyBase.New()
            ' Assigns through the shadowed Url property, so that setter's credential check runs
            ' here too. The check can only switch credentials off when the previous base URL was
            ' already a localhost one; the branch below then decides the initial credentials
            ' setting.
            Me.Url = My.MySettings.Default.ZENVELIN_wswx_Service
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' Goes through the shadowed property, which sets the flag True as a side effect,
                ' so the next line must come after this one to mark the value as automatic.
                ' Swapping the two lines would leave the flag True, and the Url setter would then
                ' never undo this choice.
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' A non-local endpoint leaves UseDefaultCredentials at the base default but marks
                ' it explicit, so later Url changes never alter the credentials.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub

        ''' <summary>
        ''' Shadows rather than Overrides: this logic runs only when the property is reached through
        ''' a reference typed as this class. Through a base-typed reference the base property runs
        ''' and the credential reset is skipped.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three conditions must hold: the current endpoint is local, credentials were
                ' enabled only by the constructor, and the new endpoint is not local. For example,
                ' an instance built on localhost port 8080 that is pointed at a remote host turns
                ' credentials off. Pointing it at another localhost port of 1024 or above leaves
                ' them on.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Written through MyBase rather than Me so the flag stays False. Going through
                    ' the shadowed property would mark the value as explicit.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The new value is stored only after the check, because the check must read the
                ' old endpoint from MyBase.Url.
                MyBase.Url = value
            End Set
        End Property

        ''' <summary>
        ''' Shadowed for the same reason as Url. Assignments made through a base-typed reference do
        ''' not set the flag, so the Url setter can still reset them.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Any assignment counts as explicit, including one that writes the value the
                ' property already has. After that, moving the endpoint away from localhost leaves
                ' the credentials as they are.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property

        '''<remarks/>
        Public Event FEXAuthorizeCompleted As FEXAuthorizeCompletedEventHandler

        '''<remarks/>
        Public Event FEXGetCMPCompleted As FEXGetCMPCompletedEventHandler

        '''<remarks/>
        Public Event FEXGetPARAM_Cbte_TipoCompleted As FEXGetPARAM_Cbte_TipoCompletedEventHandler

        '''<remarks/>
        Public Event FEXGetPARAM_Tipo_ExpoCompleted As FEXGetPARAM_Tipo_ExpoCompletedEventHandler

        '''<remarks/>
        Public Event FEXGetPARAM_IncotermsCompleted As FEXGetPARAM_IncotermsCompletedEventHandler

        '''<remarks/>
        Public Event FEXGetPARAM_IdiomasCompleted As FEXGetPARAM_IdiomasCompletedEventHandler

        '''<remarks/>
        Public Event FEXGetPARAM_UMedCompleted As FEXGetPARAM_UMedCompletedEventHandler

        '''<remarks/>
        Public Event FEXGetPARAM_DST_paisCompleted As FEXGetPARAM_DST_paisCompletedEventHandler

        '''<remarks/>
        Public Event FEXGetPARAM_DST_CUITCompleted As FEXGetPARAM_DST_CUITCompletedEventHandler

        '''<remarks/>
        Public Event FEXGetPARAM_MONCompleted As FEXGetPARAM_MONCompletedEventHandler

        '''<remarks/>
        Public Event FEXGetPARAM_MON_CON_COTIZACIONCompleted As FEXGetPARAM_MON_CON_COTIZACIONCompletedEventHandler

        '''<remarks/>
        Public Event FEXGetLast_CMPCompleted As FEXGetLast_CMPCompletedEventHandler

        '''<remarks/>
        Public Event FEXDummyCompleted As FEXDummyCompletedEventHandler

        '''<remarks/>
        Public Event FEXGetPARAM_CtzCompleted As FEXGetPARAM_CtzCompletedEventHandler

        '''<remarks/>
        Public Event FEXGetLast_IDCompleted As FEXGetLast_IDCompletedEventHandler

        '''<remarks/>
        Public Event FEXGetPARAM_PtoVentaCompleted As FEXGetPARAM_PtoVentaCompletedEventHandler

        '''<remarks/>
        Public Event FEXCheck_PermisoCompleted As FEXCheck_PermisoCompletedEventHandler

        '''<remarks/>
        Public Event FEXGetPARAM_OpcionalesCompleted As FEXGetPARAM_OpcionalesCompletedEventHandler

        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ar.gov.afip.dif.fexv1/FEXAuthorize", RequestNamespace:="http://ar.gov.afip.dif.fexv1/", ResponseNamespace:="http://ar.gov.afip.dif.fexv1/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function FEXAuthorize(ByVal Auth As ClsFEXAuthRequest, ByVal Cmp As ClsFEXRequest) As FEXResponseAuthorize
            ' Invoke finds the method by this string among the class's attributed methods and
            ' serializes the array elements against its declared parameters in order. Renaming the
            ' function, or reordering Auth and Cmp, without updating this line breaks the call.
            ' SOAP faults and transport failures are thrown from here rather than returned.
            Dim results() As Object = Me.Invoke("FEXAuthorize", New Object() {Auth, Cmp})
            ' With the wrapped parameter style, the single child of the response element is
            ' deserialized into results(0), and CType converts it to the declared response type.
            Return CType(results(0), FEXResponseAuthorize)
        End Function

        '''<remarks/>
        Public Overloads Sub FEXAuthorizeAsync(ByVal Auth As ClsFEXAuthRequest, ByVal Cmp As ClsFEXRequest)
            ' Sends Nothing as userState, so a handler cannot tell concurrent FEXAuthorize calls
            ' apart, and CancelAsync cannot target one of them by its own state.
            Me.FEXAuthorizeAsync(Auth, Cmp, Nothing)
        End Sub

        '''<remarks/>
        Public Overloads Sub FEXAuthorizeAsync(ByVal Auth As ClsFEXAuthRequest, ByVal Cmp As ClsFEXRequest, ByVal userState As Object)
            ' The delegate is created on first use and kept in the field, so every asynchronous
            ' FEXAuthorize call on this instance hands the same callback to InvokeAsync.
            If (Me.FEXAuthorizeOperationCompleted Is Nothing) Then
                Me.FEXAuthorizeOperationCompleted = AddressOf Me.OnFEXAuthorizeOperationCompleted
            End If
            ' Returns without waiting. When the exchange ends, the cached callback receives an
            ' InvokeCompletedEventArgs carrying the results, error, cancellation flag and this
            ' userState, which is also the key CancelAsync looks up.
            Me.InvokeAsync("FEXAuthorize", New Object() {Auth, Cmp}, Me.FEXAuthorizeOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Completion callback: it repackages the base event data into the operation's own typed
        ''' arguments and raises the public event.
        ''' </summary>
        Private Sub OnFEXAuthorizeOperationCompleted(ByVal arg As Object)
            ' FEXAuthorizeCompletedEvent is the hidden delegate field that VB creates for the
            ' event. When nothing is subscribed, the outcome of the call, including any error, is
            ' discarded here.
            If (Not (Me.FEXAuthorizeCompletedEvent) Is Nothing) Then
                ' The argument arrives typed as Object because SendOrPostCallback takes Object, so
                ' it is cast back to the base event data.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState pass through unchanged. A failed request
                ' shows up in Error on the event arguments instead of being thrown from this
                ' method.
                RaiseEvent FEXAuthorizeCompleted(Me, New FEXAuthorizeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ar.gov.afip.dif.fexv1/FEXGetCMP", RequestNamespace:="http://ar.gov.afip.dif.fexv1/", ResponseNamespace:="http://ar.gov.afip.dif.fexv1/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function FEXGetCMP(ByVal Auth As ClsFEXAuthRequest, ByVal Cmp As ClsFEXGetCMP) As FEXGetCMPResponse
            ' Same Invoke path as FEXAuthorize, but the second array element is a ClsFEXGetCMP.
            ' The runtime type of each element has to match the parameter declared on this
            ' function.
            Dim results() As Object = Me.Invoke("FEXGetCMP", New Object() {Auth, Cmp})
            ' results(0) holds the deserialized FEXGetCMPResponse. Nothing here inspects its
            ' content, so any error the service reports inside the response body reaches the
            ' caller as ordinary data.
            Return CType(results(0), FEXGetCMPResponse)
        End Function

        '''<remarks/>
        Public Overloads Sub FEXGetCMPAsync(ByVal Auth As ClsFEXAuthRequest, ByVal Cmp As ClsFEXGetCMP)
            ' Convenience overload that forwards with no caller state.
            Me.FEXGetCMPAsync(Auth, Cmp, Nothing)
        End Sub

        '''<remarks/>
        Public Overloads Sub FEXGetCMPAsync(ByVal Auth As ClsFEXAuthRequest, ByVal Cmp As ClsFEXGetCMP, ByVal userState As Object)
            ' First asynchronous FEXGetCMP call on this instance: the delegate is created here,
            ' and later calls reuse it.
            If (Me.FEXGetCMPOperationCompleted Is Nothing) Then
                Me.FEXGetCMPOperationCompleted = AddressOf Me.OnFEXGetCMPOperationCompleted
            End If
            ' The array must keep the same element order as the one built by the blocking
            ' FEXGetCMP, because both are serialized against that function's parameter list.
            Me.InvokeAsync("FEXGetCMP", New Object() {Auth, Cmp}, Me.FEXGetCMPOperationCompleted, userState)
        End Sub

        Private Sub OnFEXGetCMPOperationCompleted(ByVal arg As Object)
            ' With no subscriber the call still completes on the wire, but its result is dropped.
            If (Not (Me.FEXGetCMPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent FEXGetCMPCompleted(Me, New FEXGetCMPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ar.gov.afip.dif.fexv1/FEXGetPARAM_Cbte_Tipo", RequestNamespace:="http://ar.gov.afip.dif.fexv1/", ResponseNamespace:="http://ar.gov.afip.dif.fexv1/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function FEXGetPARAM_Cbte_Tipo(ByVal Auth As ClsFEXAuthRequest) As FEXResponse_Cbte_Tipo
            ' Only the authentication object is sent. The one-element array has to stay in step
            ' with the single declared parameter.
            Dim results() As Object = Me.Invoke("FEXGetPARAM_Cbte_Tipo", New Object() {Auth})
            ' Cast to FEXResponse_Cbte_Tipo, the declared return type of this operation.
            Return CType(results(0), FEXResponse_Cbte_Tipo)
        End Function

        '''<remarks/>
        Public Overloads Sub FEXGetPARAM_Cbte_TipoAsync(ByVal Auth As ClsFEXAuthRequest)
            ' Forwards with Nothing as userState.
            Me.FEXGetPARAM_Cbte_TipoAsync(Auth, Nothing)
        End Sub

        '''<remarks/>
        Public Overloads Sub FEXGetPARAM_Cbte_TipoAsync(ByVal Auth As ClsFEXAuthRequest, ByVal userState As Object)
            ' Lazily creates this operation's delegate, following the same pattern as the other
            ' operations.
            If (Me.FEXGetPARAM_Cbte_TipoOperationCompleted Is Nothing) Then
                Me.FEXGetPARAM_Cbte_TipoOperationCompleted = AddressOf Me.OnFEXGetPARAM_Cbte_TipoOperationCompleted
            End If
            ' The operation name passed here is the one InvokeAsync uses to find the attributed
            ' blocking method, so it must equal that function's name exactly.
            Me.InvokeAsync("FEXGetPARAM_Cbte_Tipo", New Object() {Auth}, Me.FEXGetPARAM_Cbte_TipoOperationCompleted, userState)
        End Sub

        Private Sub OnFEXGetPARAM_Cbte_TipoOperationCompleted(ByVal arg As Object)
            ' Checks the hidden event field before building the arguments, so no allocation
            ' happens when nothing listens.
            If (Not (Me.FEXGetPARAM_Cbte_TipoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent FEXGetPARAM_Cbte_TipoCompleted(Me, New FEXGetPARAM_Cbte_TipoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ar.gov.afip.dif.fexv1/FEXGetPARAM_Tipo_Expo", RequestNamespace:="http://ar.gov.afip.dif.fexv1/", ResponseNamespace:="http://ar.gov.afip.dif.fexv1/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function FEXGetPARAM_Tipo_Expo(ByVal Auth As ClsFEXAuthRequest) As FEXResponse_Tex
            ' One-argument request whose result is returned as FEXResponse_Tex.
            Dim results() As Object = Me.Invoke("FEXGetPARAM_Tipo_Expo", New Object() {Auth})
            Return CType(results(0), FEXResponse_Tex)
        End Function

        '''<remarks/>
        Public Overloads Sub FEXGetPARAM_Tipo_ExpoAsync(ByVal Auth As ClsFEXAuthRequest)
            ' Forwards with no caller state.
            Me.FEXGetPARAM_Tipo_ExpoAsync(Auth, Nothing)
        End Sub

        '''<remarks/>
        Public Overloads Sub FEXGetPARAM_Tipo_ExpoAsync(ByVal Auth As ClsFEXAuthRequest, ByVal userState As Object)
            ' The delegate is created on first use only.
            If (Me.FEXGetPARAM_Tipo_ExpoOperationCompleted Is Nothing) Then
                Me.FEXGetPARAM_Tipo_ExpoOperationCompleted = AddressOf Me.OnFEXGetPARAM_Tipo_ExpoOperationCompleted
            End If
            ' Queues FEXGetPARAM_Tipo_Expo, passing the cached completion delegate and the
            ' caller's state.
            Me.InvokeAsync("FEXGetPARAM_Tipo_Expo", New Object() {Auth}, Me.FEXGetPARAM_Tipo_ExpoOperationCompleted, userState)
        End Sub

        Private Sub OnFEXGetPARAM_Tipo_ExpoOperationCompleted(ByVal arg As Object)
            ' Raises the event only when at least one handler is attached.
            If (Not (Me.FEXGetPARAM_Tipo_ExpoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent FEXGetPARAM_Tipo_ExpoCompleted(Me, New FEXGetPARAM_Tipo_ExpoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ar.gov.afip.dif.fexv1/FEXGetPARAM_Incoterms", RequestNamespace:="http://ar.gov.afip.dif.fexv1/", ResponseNamespace:="http://ar.gov.afip.dif.fexv1/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function FEXGetPARAM_Incoterms(ByVal Auth As ClsFEXAuthRequest) As FEXResponse_Inc
            ' One-argument request whose result is returned as FEXResponse_Inc.
            Dim results() As Object = Me.Invoke("FEXGetPARAM_Incoterms", New Object() {Auth})
            Return CType(results(0), FEXResponse_Inc)
        End Function

        '''<remarks/>
        Public Overloads Sub FEXGetPARAM_IncotermsAsync(ByVal Auth As ClsFEXAuthRequest)
            ' Forwards with Nothing as userState.
            Me.FEXGetPARAM_IncotermsAsync(Auth, Nothing)
        End Sub

        '''<remarks/>
        Public Overloads Sub FEXGetPARAM_IncotermsAsync(ByVal Auth As ClsFEXAuthRequest, ByVal userState As Object)
            ' Caches the completion delegate on the first call.
            If (Me.FEXGetPARAM_IncotermsOperationCompleted Is Nothing) Then
                Me.FEXGetPARAM_IncotermsOperationCompleted = AddressOf Me.OnFEXGetPARAM_IncotermsOperationCompleted
            End If
            ' Queues FEXGetPARAM_Incoterms, with userState carried back unchanged in the event
            ' arguments.
            Me.InvokeAsync("FEXGetPARAM_Incoterms", New Object() {Auth}, Me.FEXGetPARAM_IncotermsOperationCompleted, userState)
        End Sub

        Private Sub OnFEXGetPARAM_IncotermsOperationCompleted(ByVal arg As Object)
            ' Without subscribers the reply and any error are discarded.
            If (Not (Me.FEXGetPARAM_IncotermsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent FEXGetPARAM_IncotermsCompleted(Me, New FEXGetPARAM_IncotermsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ar.gov.afip.dif.fexv1/FEXGetPARAM_Idiomas", RequestNamespace:="http://ar.gov.afip.dif.fexv1/", ResponseNamespace:="http://ar.gov.afip.dif.fexv1/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function FEXGetPARAM_Idiomas(ByVal Auth As ClsFEXAuthRequest) As FEXResponse_Idi
            ' One-argument request whose result is returned as FEXResponse_Idi.
            Dim results() As Object = Me.Invoke("FEXGetPARAM_Idiomas", New Object() {Auth})
            Return CType(results(0), FEXResponse_Idi)
        End Function

        '''<remarks/>
        Public Overloads Sub FEXGetPARAM_IdiomasAsync(ByVal Auth As ClsFEXAuthRequest)
            ' Forwards with no caller state.
            Me.FEXGetPARAM_IdiomasAsync(Auth, Nothing)
        End Sub

        '''<remarks/>
        Public Overloads Sub FEXGetPARAM_IdiomasAsync(ByVal Auth As ClsFEXAuthRequest, ByVal userState As Object)
            ' The delegate is created once and reused by later calls.
            If (Me.FEXGetPARAM_IdiomasOperationCompleted Is Nothing) Then
                Me.FEXGetPARAM_IdiomasOperationCompleted = AddressOf Me.OnFEXGetPARAM_IdiomasOperationCompleted
            End If
            ' Queues FEXGetPARAM_Idiomas and returns at once.
            Me.InvokeAsync("FEXGetPARAM_Idiomas", New Object() {Auth}, Me.FEXGetPARAM_IdiomasOperationCompleted, userState)
        End Sub

        Private Sub OnFEXGetPARAM_IdiomasOperationCompleted(ByVal arg As Object)
            ' The event fires only if a handler exists.
            If (Not (Me.FEXGetPARAM_IdiomasCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent FEXGetPARAM_IdiomasCompleted(Me, New FEXGetPARAM_IdiomasCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ar.gov.afip.dif.fexv1/FEXGetPARAM_UMed", RequestNamespace:="http://ar.gov.afip.dif.fexv1/", ResponseNamespace:="http://ar.gov.afip.dif.fexv1/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function FEXGetPARAM_UMed(ByVal Auth As ClsFEXAuthRequest) As FEXResponse_Umed
            ' One-argument request whose result is returned as FEXResponse_Umed.
            Dim results() As Object = Me.Invoke("FEXGetPARAM_UMed", New Object() {Auth})
            Return CType(results(0), FEXResponse_Umed)
        End Function

        '''<remarks/>
        Public Overloads Sub FEXGetPARAM_UMedAsync(ByVal Auth As ClsFEXAuthRequest)
            ' Forwards with Nothing as userState.
            Me.FEXGetPARAM_UMedAsync(Auth, Nothing)
        End Sub

        '''<remarks/>
        Public Overloads Sub FEXGetPARAM_UMedAsync(ByVal Auth As ClsFEXAuthRequest, ByVal userState As Object)
            ' Caches the completion delegate the first time.
            If (Me.FEXGetPARAM_UMedOperationCompleted Is Nothing) Then
                Me.FEXGetPARAM_UMedOperationCompleted = AddressOf Me.OnFEXGetPARAM_UMedOperationCompleted
            End If
            ' The array contents must mirror the blocking FEXGetPARAM_UMed parameter list.
            Me.InvokeAsync("FEXGetPARAM_UMed", New Object() {Auth}, Me.FEXGetPARAM_UMedOperationCompleted, userState)
        End Sub

        Private Sub OnFEXGetPARAM_UMedOperationCompleted(ByVal arg As Object)
            ' Unsubscribed completions are silently dropped.
            If (Not (Me.FEXGetPARAM_UMedCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent FEXGetPARAM_UMedCompleted(Me, New FEXGetPARAM_UMedCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ar.gov.afip.dif.fexv1/FEXGetPARAM_DST_pais", RequestNamespace:="http://ar.gov.afip.dif.fexv1/", ResponseNamespace:="http://ar.gov.afip.dif.fexv1/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function FEXGetPARAM_DST_pais(ByVal Auth As ClsFEXAuthRequest) As FEXResponse_DST_pais
            ' One-argument request whose result is returned as FEXResponse_DST_pais.
            Dim results() As Object = Me.Invoke("FEXGetPARAM_DST_pais", New Object() {Auth})
            Return CType(results(0), FEXResponse_DST_pais)
        End Function

        '''<remarks/>
        Public Overloads Sub FEXGetPARAM_DST_paisAsync(ByVal Auth As ClsFEXAuthRequest)
            ' Forwards with no caller state.
            Me.FEXGetPARAM_DST_paisAsync(Auth, Nothing)
        End Sub

        '''<remarks/>
        Public Overloads Sub FEXGetPARAM_DST_paisAsync(ByVal Auth As ClsFEXAuthRequest, ByVal userState As Object)
            ' The delegate is created on the first asynchronous call only.
            If (Me.FEXGetPARAM_DST_paisOperationCompleted Is Nothing) Then
                Me.FEXGetPARAM_DST_paisOperationCompleted = AddressOf Me.OnFEXGetPARAM_DST_paisOperationCompleted
            End If
            ' Queues FEXGetPARAM_DST_pais, with the caller's state echoed back in the event.
            Me.InvokeAsync("FEXGetPARAM_DST_pais", New Object() {Auth}, Me.FEXGetPARAM_DST_paisOperationCompleted, userState)
        End Sub

        Private Sub OnFEXGetPARAM_DST_paisOperationCompleted(ByVal arg As Object)
            ' Nothing is raised when no handler is attached.
            If (Not (Me.FEXGetPARAM_DST_paisCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent FEXGetPARAM_DST_paisCompleted(Me, New FEXGetPARAM_DST_paisCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ar.gov.afip.dif.fexv1/FEXGetPARAM_DST_CUIT", RequestNamespace:="http://ar.gov.afip.dif.fexv1/", ResponseNamespace:="http://ar.gov.afip.dif.fexv1/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function FEXGetPARAM_DST_CUIT(ByVal Auth As ClsFEXAuthRequest) As FEXResponse_DST_cuit
            ' One-argument request whose result is returned as FEXResponse_DST_cuit.
            Dim results() As Object = Me.Invoke("FEXGetPARAM_DST_CUIT", New Object() {Auth})
            Return CType(results(0), FEXResponse_DST_cuit)
        End Function

        '''<remarks/>
        Public Overloads Sub FEXGetPARAM_DST_CUITAsync(ByVal Auth As ClsFEXAuthRequest)
            ' Forwards with Nothing as userState.
            Me.FEXGetPARAM_DST_CUITAsync(Auth, Nothing)
        End Sub

        '''<remarks/>
        Public Overloads Sub FEXGetPARAM_DST_CUITAsync(ByVal Auth As ClsFEXAuthRequest, ByVal userState As Object)
            ' Caches this operation's completion delegate on first use.
            If (Me.FEXGetPARAM_DST_CUITOperationCompleted Is Nothing) Then
                Me.FEXGetPARAM_DST_CUITOperationCompleted = AddressOf Me.OnFEXGetPARAM_DST_CUITOperationCompleted
            End If
            ' Queues FEXGetPARAM_DST_CUIT and returns before the reply arrives.
            Me.InvokeAsync("FEXGetPARAM_DST_CUIT", New Object() {Auth}, Me.FEXGetPARAM_DST_CUITOperationCompleted, userState)
        End Sub

        Private Sub OnFEXGetPARAM_DST_CUITOperationCompleted(ByVal arg As Object)
            ' Completions with no listener are discarded.
            If (Not (Me.FEXGetPARAM_DST_CUITCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent FEXGetPARAM_DST_CUITCompleted(Me, New FEXGetPARAM_DST_CUITCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ar.gov.afip.dif.fexv1/FEXGetPARAM_MON", RequestNamespace:="http://ar.gov.afip.dif.fexv1/", ResponseNamespace:="http://ar.gov.afip.dif.fexv1/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function FEXGetPARAM_MON(ByVal Auth As ClsFEXAuthRequest) As FEXResponse_Mon
            ' One-argument request whose result is returned as FEXResponse_Mon.
            Dim results() As Object = Me.Invoke("FEXGetPARAM_MON", New Object() {Auth})
            Return CType(results(0), FEXResponse_Mon)
        End Function

        '''<remarks/>
        Public Overloads Sub FEXGetPARAM_MONAsync(ByVal Auth As ClsFEXAuthRequest)
            ' Forwards with no caller state.
            Me.FEXGetPARAM_MONAsync(Auth, Nothing)
        End Sub

        '''<remarks/>
        Public Overloads Sub FEXGetPARAM_MONAsync(ByVal Auth As ClsFEXAuthRequest, ByVal userState As Object)
            ' The delegate is created once per instance.
            If (Me.FEXGetPARAM_MONOperationCompleted Is Nothing) Then
                Me.FEXGetPARAM_MONOperationCompleted = AddressOf Me.OnFEXGetPARAM_MONOperationCompleted
            End If
            ' Queues FEXGetPARAM_MON and returns immediately.
            Me.InvokeAsync("FEXGetPARAM_MON", New Object() {Auth}, Me.FEXGetPARAM_MONOperationCompleted, userState)
        End Sub

        Private Sub OnFEXGetPARAM_MONOperationCompleted(ByVal arg As Object)
            ' Raises the event only when it is subscribed.
            If (Not (Me.FEXGetPARAM_MONCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent FEXGetPARAM_MONCompleted(Me, New FEXGetPARAM_MONCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ar.gov.afip.dif.fexv1/FEXGetPARAM_MON_CON_COTIZACION", RequestNamespace:="http://ar.gov.afip.dif.fexv1/", ResponseNamespace:="http://ar.gov.afip.dif.fexv1/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function FEXGetPARAM_MON_CON_COTIZACION(ByVal Auth As ClsFEXAuthRequest, ByVal Fecha_CTZ As String) As FEXResponse_Mon_CON_COTIZACION
            ' Fecha_CTZ is sent as a plain string in the second position. This method passes it on
            ' unchanged, so whether its format is accepted is decided only by the service's reply
            ' or fault.
            Dim results() As Object = Me.Invoke("FEXGetPARAM_MON_CON_COTIZACION", New Object() {Auth, Fecha_CTZ})
            ' Cast to FEXResponse_Mon_CON_COTIZACION, the declared return type.
            Return CType(results(0), FEXResponse_Mon_CON_COTIZACION)
        End Function

        '''<remarks/>
        Public Overloads Sub FEXGetPARAM_MON_CON_COTIZACIONAsync(ByVal Auth As ClsFEXAuthRequest, ByVal Fecha_CTZ As String)
            ' Forwards both arguments with Nothing as userState.
            Me.FEXGetPARAM_MON_CON_COTIZACIONAsync(Auth, Fecha_CTZ, Nothing)
        End Sub

        '''<remarks/>
        Public Overloads Sub FEXGetPARAM_MON_CON_COTIZACIONAsync(ByVal Auth As ClsFEXAuthRequest, ByVal Fecha_CTZ As String, ByVal userState As Object)
            ' Caches the completion delegate on the first call.
            If (Me.FEXGetPARAM_MON_CON_COTIZACIONOperationCompleted Is Nothing) Then
                Me.FEXGetPARAM_MON_CON_COTIZACIONOperationCompleted = AddressOf Me.OnFEXGetPARAM_MON_CON_COTIZACIONOperationCompleted
            End If
            ' The array order Auth then Fecha_CTZ must match the blocking function's parameters.
            Me.InvokeAsync("FEXGetPARAM_MON_CON_COTIZACION", New Object() {Auth, Fecha_CTZ}, Me.FEXGetPARAM_MON_CON_COTIZACIONOperationCompleted, userState)
        End Sub

        Private Sub OnFEXGetPARAM_MON_CON_COTIZACIONOperationCompleted(ByVal arg As Object)
            ' Without a handler the reply and any error are discarded.
            If (Not (Me.FEXGetPARAM_MON_CON_COTIZACIONCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent FEXGetPARAM_MON_CON_COTIZACIONCompleted(Me, New FEXGetPARAM_MON_CON_COTIZACIONCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ar.gov.afip.dif.fexv1/FEXGetLast_CMP", RequestNamespace:="http://ar.gov.afip.dif.fexv1/", ResponseNamespace:="http://ar.gov.afip.dif.fexv1/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function FEXGetLast_CMP(ByVal Auth As ClsFEX_LastCMP) As FEXResponseLast_CMP
            ' The only operation here whose Auth argument is a ClsFEX_LastCMP rather than a
            ' ClsFEXAuthRequest. The serializer writes whatever members that type declares.
            Dim results() As Object = Me.Invoke("FEXGetLast_CMP", New Object() {Auth})
            ' Cast to FEXResponseLast_CMP.
            Return CType(results(0), FEXResponseLast_CMP)
        End Function

        '''<remarks/>
        Public Overloads Sub FEXGetLast_CMPAsync(ByVal Auth As ClsFEX_LastCMP)
            ' Forwards with no caller state.
            Me.FEXGetLast_CMPAsync(Auth, Nothing)
        End Sub

        '''<remarks/>
        Public Overloads Sub FEXGetLast_CMPAsync(ByVal Auth As ClsFEX_LastCMP, ByVal userState As Object)
            ' The delegate is created on first use.
            If (Me.FEXGetLast_CMPOperationCompleted Is Nothing) Then
                Me.FEXGetLast_CMPOperationCompleted = AddressOf Me.OnFEXGetLast_CMPOperationCompleted
            End If
            ' The argument must be a ClsFEX_LastCMP, matching the parameter type of the blocking
            ' FEXGetLast_CMP.
            Me.InvokeAsync("FEXGetLast_CMP", New Object() {Auth}, Me.FEXGetLast_CMPOperationCompleted, userState)
        End Sub

        Private Sub OnFEXGetLast_CMPOperationCompleted(ByVal arg As Object)
            ' Raises the event only when a handler is attached.
            If (Not (Me.FEXGetLast_CMPCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent FEXGetLast_CMPCompleted(Me, New FEXGetLast_CMPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ar.gov.afip.dif.fexv1/FEXDummy", RequestNamespace:="http://ar.gov.afip.dif.fexv1/", ResponseNamespace:="http://ar.gov.afip.dif.fexv1/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function FEXDummy() As DummyResponse
            ' New Object(-1) {} builds a zero-length array, since -1 is the upper bound, to match
            ' the empty parameter list. This is the only operation here that sends no
            ' authentication object.
            Dim results() As Object = Me.Invoke("FEXDummy", New Object(-1) {})
            ' results(0) is still present because the wrapped response carries a single return
            ' value even though the request is empty.
            Return CType(results(0), DummyResponse)
        End Function

        '''<remarks/>
        Public Overloads Sub FEXDummyAsync()
            ' The only overload with no request arguments; it passes Nothing as userState.
            Me.FEXDummyAsync(Nothing)
        End Sub

        '''<remarks/>
        Public Overloads Sub FEXDummyAsync(ByVal userState As Object)
            ' Caches the completion delegate on the first call.
            If (Me.FEXDummyOperationCompleted Is Nothing) Then
                Me.FEXDummyOperationCompleted = AddressOf Me.OnFEXDummyOperationCompleted
            End If
            ' Sends the same empty argument array as the blocking FEXDummy.
            Me.InvokeAsync("FEXDummy", New Object(-1) {}, Me.FEXDummyOperationCompleted, userState)
        End Sub

        Private Sub OnFEXDummyOperationCompleted(ByVal arg As Object)
            ' Unsubscribed completions are dropped.
            If (Not (Me.FEXDummyCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent FEXDummyCompleted(Me, New FEXDummyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ar.gov.afip.dif.fexv1/FEXGetPARAM_Ctz", RequestNamespace:="http://ar.gov.afip.dif.fexv1/", ResponseNamespace:="http://ar.gov.afip.dif.fexv1/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function FEXGetPARAM_Ctz(ByVal Auth As ClsFEXAuthRequest, ByVal Mon_id As String) As FEXResponse_Ctz
            ' Mon_id goes second as a plain string and is passed on without any check here.
            Dim results() As Object = Me.Invoke("FEXGetPARAM_Ctz", New Object() {Auth, Mon_id})
            ' Cast to FEXResponse_Ctz.
            Return CType(results(0), FEXResponse_Ctz)
        End Function

        '''<remarks/>
        Public Overloads Sub FEXGetPARAM_CtzAsync(ByVal Auth As ClsFEXAuthRequest, ByVal Mon_id As String)
            ' Forwards both arguments with no caller state.
            Me.FEXGetPARAM_CtzAsync(Auth, Mon_id, Nothing)
        End Sub

        '''<remarks/>
        Public Overloads Sub FEXGetPARAM_CtzAsync(ByVal Auth As ClsFEXAuthRequest, ByVal Mon_id As String, ByVal userState As Object)
            ' The delegate is created on first use.
            If (Me.FEXGetPARAM_CtzOperationCompleted Is Nothing) Then
                Me.FEXGetPARAM_CtzOperationCompleted = AddressOf Me.OnFEXGetPARAM_CtzOperationCompleted
            End If
            ' The array order Auth then Mon_id must match the blocking function's parameters.
            Me.InvokeAsync("FEXGetPARAM_Ctz", New Object() {Auth, Mon_id}, Me.FEXGetPARAM_CtzOperationCompleted, userState)
        End Sub

        Private Sub OnFEXGetPARAM_CtzOperationCompleted(ByVal arg As Object)
            ' The event fires only when subscribed.
            If (Not (Me.FEXGetPARAM_CtzCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent FEXGetPARAM_CtzCompleted(Me, New FEXGetPARAM_CtzCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ar.gov.afip.dif.fexv1/FEXGetLast_ID", RequestNamespace:="http://ar.gov.afip.dif.fexv1/", ResponseNamespace:="http://ar.gov.afip.dif.fexv1/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function FEXGetLast_ID(ByVal Auth As ClsFEXAuthRequest) As FEXResponse_LastID
            ' One-argument request whose result is returned as FEXResponse_LastID.
            Dim results() As Object = Me.Invoke("FEXGetLast_ID", New Object() {Auth})
            Return CType(results(0), FEXResponse_LastID)
        End Function

        '''<remarks/>
        Public Overloads Sub FEXGetLast_IDAsync(ByVal Auth As ClsFEXAuthRequest)
            ' Forwards with Nothing as userState.
            Me.FEXGetLast_IDAsync(Auth, Nothing)
        End Sub

        '''<remarks/>
        Public Overloads Sub FEXGetLast_IDAsync(ByVal Auth As ClsFEXAuthRequest, ByVal userState As Object)
            ' Caches the completion delegate the first time.
            If (Me.FEXGetLast_IDOperationCompleted Is Nothing) Then
                Me.FEXGetLast_IDOperationCompleted = AddressOf Me.OnFEXGetLast_IDOperationCompleted
            End If
            ' Queues FEXGetLast_ID and returns at once.
            Me.InvokeAsync("FEXGetLast_ID", New Object() {Auth}, Me.FEXGetLast_IDOperationCompleted, userState)
        End Sub

        Private Sub OnFEXGetLast_IDOperationCompleted(ByVal arg As Object)
            ' With no handler the reply is discarded.
            If (Not (Me.FEXGetLast_IDCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent FEXGetLast_IDCompleted(Me, New FEXGetLast_IDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ar.gov.afip.dif.fexv1/FEXGetPARAM_PtoVenta", RequestNamespace:="http://ar.gov.afip.dif.fexv1/", ResponseNamespace:="http://ar.gov.afip.dif.fexv1/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function FEXGetPARAM_PtoVenta(ByVal Auth As ClsFEXAuthRequest) As FEXResponse_PtoVenta
            ' One-argument request whose result is returned as FEXResponse_PtoVenta.
            Dim results() As Object = Me.Invoke("FEXGetPARAM_PtoVenta", New Object() {Auth})
            Return CType(results(0), FEXResponse_PtoVenta)
        End Function

        '''<remarks/>
        Public Overloads Sub FEXGetPARAM_PtoVentaAsync(ByVal Auth As ClsFEXAuthRequest)
            ' Forwards with no caller state.
            Me.FEXGetPARAM_PtoVentaAsync(Auth, Nothing)
        End Sub

        '''<remarks/>
        Public Overloads Sub FEXGetPARAM_PtoVentaAsync(ByVal Auth As ClsFEXAuthRequest, ByVal userState As Object)
            ' The delegate is created on the first asynchronous call.
            If (Me.FEXGetPARAM_PtoVentaOperationCompleted Is Nothing) Then
                Me.FEXGetPARAM_PtoVentaOperationCompleted = AddressOf Me.OnFEXGetPARAM_PtoVentaOperationCompleted
            End If
            ' Queues FEXGetPARAM_PtoVenta, with userState carried back in the event.
            Me.InvokeAsync("FEXGetPARAM_PtoVenta", New Object() {Auth}, Me.FEXGetPARAM_PtoVentaOperationCompleted, userState)
        End Sub

        Private Sub OnFEXGetPARAM_PtoVentaOperationCompleted(ByVal arg As Object)
            ' Raises the event only if a handler is attached.
            If (Not (Me.FEXGetPARAM_PtoVentaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent FEXGetPARAM_PtoVentaCompleted(Me, New FEXGetPARAM_PtoVentaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ar.gov.afip.dif.fexv1/FEXCheck_Permiso", RequestNamespace:="http://ar.gov.afip.dif.fexv1/", ResponseNamespace:="http://ar.gov.afip.dif.fexv1/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function FEXCheck_Permiso(ByVal Auth As ClsFEXAuthRequest, ByVal ID_Permiso As String, ByVal Dst_merc As Integer) As FEXResponse_CheckPermiso
            ' Dst_merc is an Integer, so it is boxed into the Object array. Unlike the string
            ' ID_Permiso it can never be Nothing: a caller that passes Nothing sends 0.
            Dim results() As Object = Me.Invoke("FEXCheck_Permiso", New Object() {Auth, ID_Permiso, Dst_merc})
            ' Cast to FEXResponse_CheckPermiso.
            Return CType(results(0), FEXResponse_CheckPermiso)
        End Function

        '''<remarks/>
        Public Overloads Sub FEXCheck_PermisoAsync(ByVal Auth As ClsFEXAuthRequest, ByVal ID_Permiso As String, ByVal Dst_merc As Integer)
            ' Forwards all three arguments with Nothing as userState.
            Me.FEXCheck_PermisoAsync(Auth, ID_Permiso, Dst_merc, Nothing)
        End Sub

        '''<remarks/>
        Public Overloads Sub FEXCheck_PermisoAsync(ByVal Auth As ClsFEXAuthRequest, ByVal ID_Permiso As String, ByVal Dst_merc As Integer, ByVal userState As Object)
            ' Caches the completion delegate on first use.
            If (Me.FEXCheck_PermisoOperationCompleted Is Nothing) Then
                Me.FEXCheck_PermisoOperationCompleted = AddressOf Me.OnFEXCheck_PermisoOperationCompleted
            End If
            ' The order Auth, ID_Permiso, Dst_merc must match the blocking function's parameters.
            Me.InvokeAsync("FEXCheck_Permiso", New Object() {Auth, ID_Permiso, Dst_merc}, Me.FEXCheck_PermisoOperationCompleted, userState)
        End Sub

        Private Sub OnFEXCheck_PermisoOperationCompleted(ByVal arg As Object)
            ' Unsubscribed completions are dropped.
            If (Not (Me.FEXCheck_PermisoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent FEXCheck_PermisoCompleted(Me, New FEXCheck_PermisoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ar.gov.afip.dif.fexv1/FEXGetPARAM_Opcionales", RequestNamespace:="http://ar.gov.afip.dif.fexv1/", ResponseNamespace:="http://ar.gov.afip.dif.fexv1/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function FEXGetPARAM_Opcionales(ByVal Auth As ClsFEXAuthRequest) As FEXResponse_Opc
            ' One-argument request whose result is returned as FEXResponse_Opc.
            Dim results() As Object = Me.Invoke("FEXGetPARAM_Opcionales", New Object() {Auth})
            Return CType(results(0), FEXResponse_Opc)
        End Function

        '''<remarks/>
        Public Overloads Sub FEXGetPARAM_OpcionalesAsync(ByVal Auth As ClsFEXAuthRequest)
            ' Forwards with no caller state.
            Me.FEXGetPARAM_OpcionalesAsync(Auth, Nothing)
        End Sub

        '''<remarks/>
        Public Overloads Sub FEXGetPARAM_OpcionalesAsync(ByVal Auth As ClsFEXAuthRequest, ByVal userState As Object)
            ' The delegate is created once per instance.
            If (Me.FEXGetPARAM_OpcionalesOperationCompleted Is Nothing) Then
                Me.FEXGetPARAM_OpcionalesOperationCompleted = AddressOf Me.OnFEXGetPARAM_OpcionalesOperationCompleted
            End If
            ' Queues FEXGetPARAM_Opcionales and returns immediately.
            Me.InvokeAsync("FEXGetPARAM_Opcionales", New Object() {Auth}, Me.FEXGetPARAM_OpcionalesOperationCompleted, userState)
        End Sub

        Private Sub OnFEXGetPARAM_OpcionalesOperationCompleted(ByVal arg As Object)
            ' The event fires only when subscribed.
            If (Not (Me.FEXGetPARAM_OpcionalesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent FEXGetPARAM_OpcionalesCompleted(Me, New FEXGetPARAM_OpcionalesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Shadows the base method only to expose it on this class. It asks the base to cancel
            ' the pending call started with this same userState; calls started with a different
            ' state are not affected.
            MyBase.CancelAsync(userState)
        End Sub

        ''' <summary>
        ''' Treats an endpoint as a local development service when the string is non-empty, parses
        ''' as an absolute URI, has the host name localhost in any letter case, and uses port 1024
        ''' or above.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing or an empty string returns False before any parsing, so a missing setting is
            ' handled as a remote endpoint.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' The System.Uri constructor throws UriFormatException for a relative or malformed
            ' string, so such a value makes the constructor or the Url setter fail instead of
            ' returning False.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class

End Namespace
