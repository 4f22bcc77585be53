Option Strict Off
Option Explicit On

' Data types and completion delegates of the WSFEXv1 proxy in wsfx.wsdl.vb: the members the
' program reads or writes, in the service's XML namespace.
Namespace wswx

    ''' <summary>
    ''' Sent as the credential block of a call. XmlSerializer writes each public read/write property
    ''' as a child element with exactly the property's name, so renaming Token, Sign or Cuit also
    ''' renames the element the service receives.
    ''' </summary>
    <System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ar.gov.afip.dif.fexv1/")>  _
    Public Class ClsFEXAuthRequest
        ''' <summary>
        ''' A Nothing string is left out of the XML entirely rather than sent as an empty element,
        ''' because the property has no IsNullable setting.
        ''' </summary>
        Public Property Token As String
        Public Property Sign As String
        ''' <summary>
        ''' Long rather than Integer, so identifiers above 2,147,483,647 fit. For example, an
        ''' eleven-digit value such as 30000000000 overflows Integer but not Long. As a value type
        ''' it is always written, as 0 when never set.
        ''' </summary>
        Public Property Cuit As Long
    End Class

    ''' <summary>
    ''' Carries the same three credential members as ClsFEXAuthRequest plus point of sale and
    ''' voucher type. They are flattened into one object instead of nesting the credential class, so
    ''' credentials must be copied into it field by field.
    ''' </summary>
    <System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ar.gov.afip.dif.fexv1/")>  _
    Public Class ClsFEX_LastCMP
        Public Property Token As String
        Public Property Sign As String
        Public Property Cuit As Long
        ''' <summary>
        ''' Short holds -32768 to 32767. A point-of-sale value above 32767 fits in
        ''' ClsFEXRequest.Punto_vta, which is Integer, but assigning it here converts implicitly
        ''' under Option Strict Off and throws OverflowException at run time.
        ''' </summary>
        Public Property Pto_venta As Short
        Public Property Cbte_Tipo As Short
    End Class

    ''' <summary>
    ''' The complete voucher sent for authorization: header fields, an optional array of associated
    ''' vouchers and the array of line items. Every Short, Integer, Long and Decimal member is
    ''' always serialized, so an unset one goes out as 0 rather than being omitted. Only the String
    ''' and array members vanish from the XML when left as Nothing.
    ''' </summary>
    <System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ar.gov.afip.dif.fexv1/")>  _
    Public Class ClsFEXRequest
        Public Property Id As Long
        ''' <summary>
        ''' Dates travel as plain strings. Nothing here parses or formats them, so the caller
        ''' decides the exact text, and a malformed date reaches the service unchanged.
        ''' </summary>
        Public Property Fecha_cbte As String
        Public Property Cbte_Tipo As Short
        Public Property Punto_vta As Integer
        ''' <summary>
        ''' Long default 0 means a forgotten voucher number is sent as 0 instead of being left out.
        ''' </summary>
        Public Property Cbte_nro As Long
        Public Property Tipo_expo As Short
        Public Property Permiso_existente As String
        Public Property Dst_cmp As Short
        Public Property Cliente As String
        Public Property Cuit_pais_cliente As Long
        Public Property Domicilio_cliente As String
        Public Property Id_impositivo As String
        Public Property Moneda_Id As String
        ''' <summary>
        ''' Decimal keeps base-10 amounts exact, and XmlSerializer writes it with invariant culture.
        ''' An exchange rate of 1234.5 is therefore sent with a dot whatever the machine's regional
        ''' settings are.
        ''' </summary>
        Public Property Moneda_ctz As Decimal
        Public Property Obs_comerciales As String
        ''' <summary>
        ''' Nothing in this class ties Imp_total to the item totals. Whatever the caller assigns is
        ''' sent as is.
        ''' </summary>
        Public Property Imp_total As Decimal
        Public Property Obs As String
        ''' <summary>
        ''' Serialized as a Cmps_asoc wrapper element holding one Cmp_asoc element per array entry.
        ''' With IsNullable False, Nothing entries inside the array are skipped instead of written
        ''' as nil elements. A Nothing array drops the wrapper, while a zero-length array writes an
        ''' empty wrapper.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=False)> Public Property Cmps_asoc As Cmp_asoc()
        Public Property Forma_pago As String
        Public Property Incoterms As String
        Public Property Incoterms_Ds As String
        Public Property Idioma_cbte As Short
        ''' <summary>
        ''' Same wrapper rule as Cmps_asoc: an Items element containing one Item element per line,
        ''' with Nothing entries skipped.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=False)> Public Property Items As Item()
        Public Property Fecha_pago As String
    End Class

    ''' <summary>
    ''' A permit identifier paired with a destination code, shaped for the service's permit element.
    ''' </summary>
    <System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ar.gov.afip.dif.fexv1/")>  _
    Public Class Permiso
        Public Property Id_permiso As String
        ''' <summary>
        ''' Integer, so the destination code always appears in the XML, as 0 when unset.
        ''' </summary>
        Public Property Dst_merc As Integer
    End Class

    ''' <summary>
    ''' One associated voucher placed in ClsFEXRequest.Cmps_asoc, identified by type, point of sale,
    ''' number and issuer identifier.
    ''' </summary>
    <System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ar.gov.afip.dif.fexv1/")>  _
    Public Class Cmp_asoc
        Public Property Cbte_tipo As Short
        Public Property Cbte_punto_vta As Integer
        Public Property Cbte_nro As Long
        ''' <summary>
        ''' Long for the same range reason as ClsFEXAuthRequest.Cuit.
        ''' </summary>
        Public Property Cbte_cuit As Long
    End Class

    ''' <summary>
    ''' One invoice line. Quantity, unit price and line total are stored independently and nothing
    ''' is computed. For a quantity of 2.5 at 10.00, the caller has to set Pro_total_item to 25.00
    ''' itself if that is the intended total.
    ''' </summary>
    <System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ar.gov.afip.dif.fexv1/")>  _
    Public Class Item
        Public Property Pro_codigo As String
        Public Property Pro_ds As String
        ''' <summary>
        ''' Decimal, so fractional quantities such as 2.5 survive without binary rounding.
        ''' </summary>
        Public Property Pro_qty As Decimal
        ''' <summary>
        ''' Unit of measure as an integer code. Which codes are accepted is not decided in this
        ''' class.
        ''' </summary>
        Public Property Pro_umed As Integer
        Public Property Pro_precio_uni As Decimal
        Public Property Pro_total_item As Decimal
    End Class

    ''' <summary>
    ''' Key of one voucher to look up. Unset members are sent as 0, not omitted, so a forgotten
    ''' field becomes a lookup for number, type or point of sale 0.
    ''' </summary>
    <System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ar.gov.afip.dif.fexv1/")>  _
    Public Class ClsFEXGetCMP
        Public Property Cbte_tipo As Short
        Public Property Punto_vta As Integer
        Public Property Cbte_nro As Long
    End Class

    ''' <summary>
    ''' Error block the service returns next to a result. The program reads it from responses rather
    ''' than building it.
    ''' </summary>
    <System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ar.gov.afip.dif.fexv1/")>  _
    Public Class ClsFEXErr
        ''' <summary>
        ''' Reads 0 when the element is absent from the response, so an absent code cannot be told
        ''' apart from an explicit 0.
        ''' </summary>
        Public Property ErrCode As Integer
        Public Property ErrMsg As String
    End Class

    ''' <summary>
    ''' Reply to an authorization. Result and error are separate properties, and any element the
    ''' response leaves out stays Nothing, so a reader must check each one before dereferencing it.
    ''' </summary>
    <System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ar.gov.afip.dif.fexv1/")>  _
    Public Class FEXResponseAuthorize
        Public Property FEXResultAuth As ClsFEXOutAuthorize
        Public Property FEXErr As ClsFEXErr
    End Class

    ''' <summary>
    ''' The authorization code, its expiry and the reprocess flag all arrive as text and are kept
    ''' unparsed, exactly as the service sent them.
    ''' </summary>
    <System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ar.gov.afip.dif.fexv1/")>  _
    Public Class ClsFEXOutAuthorize
        Public Property Cae As String
        Public Property Fch_venc_Cae As String
        Public Property Reproceso As String
    End Class

    ''' <summary>
    ''' Reply to the last-voucher query, with the same result-plus-error split as
    ''' FEXResponseAuthorize.
    ''' </summary>
    <System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ar.gov.afip.dif.fexv1/")>  _
    Public Class FEXResponseLast_CMP
        Public Property FEXResult_LastCMP As ClsFEXResponse_LastCMP
        Public Property FEXErr As ClsFEXErr
    End Class

    <System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ar.gov.afip.dif.fexv1/")>  _
    Public Class ClsFEXResponse_LastCMP
        ''' <summary>
        ''' Long default 0: if the service omits this element, Cbte_nro reads 0, the same as an
        ''' explicit zero.
        ''' </summary>
        Public Property Cbte_nro As Long
    End Class

    ''' <summary>
    ''' Reply to a single-voucher lookup keyed by ClsFEXGetCMP. FEXResultGet is Nothing whenever the
    ''' reply has no result element.
    ''' </summary>
    <System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ar.gov.afip.dif.fexv1/")>  _
    Public Class FEXGetCMPResponse
        Public Property FEXResultGet As ClsFEXGetCMPR
        Public Property FEXErr As ClsFEXErr
    End Class

    ''' <summary>
    ''' The looked-up voucher's authorization code, expiry, date and total. Dates remain strings,
    ''' and the total is a Decimal holding exactly the received value.
    ''' </summary>
    <System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ar.gov.afip.dif.fexv1/")>  _
    Public Class ClsFEXGetCMPR
        Public Property Cae As String
        Public Property Fch_venc_Cae As String
        Public Property Fecha_cbte As String
        Public Property Imp_total As Decimal
    End Class

    ''' <summary>
    ''' With no members, XmlSerializer turns the reply into an instance carrying no data. Child
    ''' elements it cannot map are skipped, so a caller can only learn that the call returned.
    ''' </summary>
    <System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ar.gov.afip.dif.fexv1/")>  _
    Public Class DummyResponse
    End Class

    ''' <summary>
    ''' Like DummyResponse, this response class and the ones after it declare no properties. Any
    ''' content the service sends inside them is dropped on deserialization, and only the object
    ''' itself remains.
    ''' </summary>
    <System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ar.gov.afip.dif.fexv1/")>  _
    Public Class FEXResponse_Cbte_Tipo
    End Class

    <System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ar.gov.afip.dif.fexv1/")>  _
    Public Class FEXResponse_CheckPermiso
    End Class

    ''' <summary>
    ''' XmlSerializer fills a property only when a child element matches its name. With none
    ''' declared here, a quotation reply yields no readable value.
    ''' </summary>
    <System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ar.gov.afip.dif.fexv1/")>  _
    Public Class FEXResponse_Ctz
    End Class

    <System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ar.gov.afip.dif.fexv1/")>  _
    Public Class FEXResponse_DST_cuit
    End Class

    <System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ar.gov.afip.dif.fexv1/")>  _
    Public Class FEXResponse_DST_pais
    End Class

    <System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ar.gov.afip.dif.fexv1/")>  _
    Public Class FEXResponse_Idi
    End Class

    <System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ar.gov.afip.dif.fexv1/")>  _
    Public Class FEXResponse_Inc
    End Class

    <System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ar.gov.afip.dif.fexv1/")>  _
    Public Class FEXResponse_LastID
    End Class

    <System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ar.gov.afip.dif.fexv1/")>  _
    Public Class FEXResponse_Mon
    End Class

    <System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ar.gov.afip.dif.fexv1/")>  _
    Public Class FEXResponse_Mon_CON_COTIZACION
    End Class

    <System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ar.gov.afip.dif.fexv1/")>  _
    Public Class FEXResponse_Opc
    End Class

    <System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ar.gov.afip.dif.fexv1/")>  _
    Public Class FEXResponse_PtoVenta
    End Class

    <System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ar.gov.afip.dif.fexv1/")>  _
    Public Class FEXResponse_Tex
    End Class

    ''' <summary>
    ''' Adding a public read/write property whose name matches a reply element is what would let the
    ''' serializer populate any of these member-less classes. No other member here would need to
    ''' change.
    ''' </summary>
    <System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ar.gov.afip.dif.fexv1/")>  _
    Public Class FEXResponse_Umed
    End Class

    ''' <summary>
    ''' Handler shape for authorization completion: sender is the object raising the event, and e
    ''' carries the outcome.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub FEXAuthorizeCompletedEventHandler(ByVal sender As Object, ByVal e As FEXAuthorizeCompletedEventArgs)

    ''' <summary>
    ''' Completion data for an asynchronous authorization. DebuggerStepThrough makes the debugger
    ''' step over these members, and DesignerCategory("code") opens the class in code view rather
    ''' than a designer.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class FEXAuthorizeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Return values of the call as passed to the constructor. Result reads only index 0.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' Friend, so only code in this assembly constructs these arguments. The base class keeps
        ''' exception, cancelled and userState and exposes them as Error, Cancelled and UserState.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Keeps the caller's array reference itself, so later changes to that array's elements
            ' are what Result will see.
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As FEXResponseAuthorize
            Get
                ' Throws before results is touched: InvalidOperationException if the call was
                ' cancelled, or TargetInvocationException wrapping Error if it failed. The cast
                ' below therefore runs only for a completed call.
                Me.RaiseExceptionIfNecessary
                ' CType returns Nothing when results(0) is Nothing and throws InvalidCastException
                ' if it holds another type. A zero-length array raises IndexOutOfRangeException
                ' and a Nothing array raises NullReferenceException here.
                Return CType(Me.results(0),FEXResponseAuthorize)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Handler shape for completion of the single-voucher lookup.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub FEXGetCMPCompletedEventHandler(ByVal sender As Object, ByVal e As FEXGetCMPCompletedEventArgs)

    ''' <summary>
    ''' Same construction and Result rules as FEXAuthorizeCompletedEventArgs. Only the cast target
    ''' differs, here FEXGetCMPResponse, which carries both the voucher data and FEXErr.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class FEXGetCMPCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As FEXGetCMPResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),FEXGetCMPResponse)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub FEXGetPARAM_Cbte_TipoCompletedEventHandler(ByVal sender As Object, ByVal e As FEXGetPARAM_Cbte_TipoCompletedEventArgs)

    ''' <summary>
    ''' Completion data for the voucher-type parameter query. Its Result type has no members, so a
    ''' successful call yields an object without readable data.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class FEXGetPARAM_Cbte_TipoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As FEXResponse_Cbte_Tipo
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),FEXResponse_Cbte_Tipo)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub FEXGetPARAM_Tipo_ExpoCompletedEventHandler(ByVal sender As Object, ByVal e As FEXGetPARAM_Tipo_ExpoCompletedEventArgs)

    ''' <summary>
    ''' Result is typed FEXResponse_Tex, a name that does not follow this class's Tipo_Expo naming.
    ''' Searching for the result type needs that exact name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class FEXGetPARAM_Tipo_ExpoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As FEXResponse_Tex
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),FEXResponse_Tex)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub FEXGetPARAM_IncotermsCompletedEventHandler(ByVal sender As Object, ByVal e As FEXGetPARAM_IncotermsCompletedEventArgs)

    ''' <summary>
    ''' Completion data for the Incoterms parameter query. Result is cast to FEXResponse_Inc only
    ''' after the error and cancellation check passes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class FEXGetPARAM_IncotermsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As FEXResponse_Inc
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),FEXResponse_Inc)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub FEXGetPARAM_IdiomasCompletedEventHandler(ByVal sender As Object, ByVal e As FEXGetPARAM_IdiomasCompletedEventArgs)

    ''' <summary>
    ''' Completion data for the language parameter query. Result is cast to FEXResponse_Idi.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class FEXGetPARAM_IdiomasCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As FEXResponse_Idi
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),FEXResponse_Idi)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub FEXGetPARAM_UMedCompletedEventHandler(ByVal sender As Object, ByVal e As FEXGetPARAM_UMedCompletedEventArgs)

    ''' <summary>
    ''' Completion data for the units-of-measure query. Result is cast to FEXResponse_Umed, a
    ''' member-less type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class FEXGetPARAM_UMedCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As FEXResponse_Umed
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),FEXResponse_Umed)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub FEXGetPARAM_DST_paisCompletedEventHandler(ByVal sender As Object, ByVal e As FEXGetPARAM_DST_paisCompletedEventArgs)

    ''' <summary>
    ''' Completion data for the destination-country query. Result is cast to FEXResponse_DST_pais.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class FEXGetPARAM_DST_paisCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As FEXResponse_DST_pais
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),FEXResponse_DST_pais)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub FEXGetPARAM_DST_CUITCompletedEventHandler(ByVal sender As Object, ByVal e As FEXGetPARAM_DST_CUITCompletedEventArgs)

    ''' <summary>
    ''' Completion data for the destination-identifier query. The result type is spelled
    ''' FEXResponse_DST_cuit in lower case, while this class and its delegate use CUIT.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class FEXGetPARAM_DST_CUITCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As FEXResponse_DST_cuit
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),FEXResponse_DST_cuit)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub FEXGetPARAM_MONCompletedEventHandler(ByVal sender As Object, ByVal e As FEXGetPARAM_MONCompletedEventArgs)

    ''' <summary>
    ''' Completion data for the currency query. Result is cast to FEXResponse_Mon.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class FEXGetPARAM_MONCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As FEXResponse_Mon
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),FEXResponse_Mon)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub FEXGetPARAM_MON_CON_COTIZACIONCompletedEventHandler(ByVal sender As Object, ByVal e As FEXGetPARAM_MON_CON_COTIZACIONCompletedEventArgs)

    ''' <summary>
    ''' Completion data for the currencies-with-quotation query. Result is cast to
    ''' FEXResponse_Mon_CON_COTIZACION.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class FEXGetPARAM_MON_CON_COTIZACIONCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As FEXResponse_Mon_CON_COTIZACION
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),FEXResponse_Mon_CON_COTIZACION)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub FEXGetLast_CMPCompletedEventHandler(ByVal sender As Object, ByVal e As FEXGetLast_CMPCompletedEventArgs)

    ''' <summary>
    ''' Completion data for the last-voucher query. Its Result type is one of the few here with real
    ''' members, so Cbte_nro becomes readable only after the check in Result passes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class FEXGetLast_CMPCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As FEXResponseLast_CMP
            Get
                ' For a failed call this throws, so code handling the completion should inspect
                ' Error before reading Result.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),FEXResponseLast_CMP)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub FEXDummyCompletedEventHandler(ByVal sender As Object, ByVal e As FEXDummyCompletedEventArgs)

    ''' <summary>
    ''' Completion data for the connectivity check. Result yields a member-less DummyResponse, so
    ''' only the absence of an error is informative.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class FEXDummyCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As DummyResponse
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),DummyResponse)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub FEXGetPARAM_CtzCompletedEventHandler(ByVal sender As Object, ByVal e As FEXGetPARAM_CtzCompletedEventArgs)

    ''' <summary>
    ''' Completion data for the quotation query. Result is cast to FEXResponse_Ctz.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class FEXGetPARAM_CtzCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As FEXResponse_Ctz
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),FEXResponse_Ctz)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Same sender-plus-arguments shape as the handlers above, for the last-ID query.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub FEXGetLast_IDCompletedEventHandler(ByVal sender As Object, ByVal e As FEXGetLast_IDCompletedEventArgs)

    ''' <summary>
    ''' Handler shape for the point-of-sale parameter query.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub FEXGetPARAM_PtoVentaCompletedEventHandler(ByVal sender As Object, ByVal e As FEXGetPARAM_PtoVentaCompletedEventArgs)

    ''' <summary>
    ''' Handler shape for the permit check.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub FEXCheck_PermisoCompletedEventHandler(ByVal sender As Object, ByVal e As FEXCheck_PermisoCompletedEventArgs)

    ''' <summary>
    ''' Handler shape for the optional-data parameter query.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
    Public Delegate Sub FEXGetPARAM_OpcionalesCompletedEventHandler(ByVal sender As Object, ByVal e As FEXGetPARAM_OpcionalesCompletedEventArgs)
End Namespace
