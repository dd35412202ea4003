' Client proxy and data records for one SOAP operation, getPrifillDetails. PrefillServiceService
' takes its endpoint from application settings when it is constructed. It then serializes a
' prefillProcessorDTO as a document-literal wrapped request and turns the reply into a
' prefillResponseDTO, whose messageDtails array holds messageTabItemDetailsDTO entries. The
' synchronous call blocks and returns that record. The asynchronous pair starts the same request
' and later raises getPrifillDetailsCompleted through one cached callback. The records are plain
' get/set containers with no validation, so every check on values is left to callers and the
' service.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace GALSAVIK
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1055.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="PrefillServicePortBinding", [Namespace]:="http://prifill.org/wsdl")>  _
    Partial Public Class PrefillServiceService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Callback handed to InvokeAsync. It stays Nothing until the first asynchronous call
        ''' builds it, and each later call on the same instance reuses the stored delegate instead
        ''' of allocating a new one.
        ''' </summary>
        Private getPrifillDetailsOperationCompleted As System.Threading.SendOrPostCallback
        
        '''<remarks/>
        Public Sub New()
            ' The base SOAP client is set up first, as MyBase.New must be, and only then is the
            ' endpoint filled in.
            MyBase.New
            ' The endpoint comes from the application's settings entry, so pointing the client
            ' elsewhere needs only a settings change. A caller may still overwrite Url on an
            ' instance before invoking.
            Me.Url = Global.BrireNex.My.MySettings.Default.BrireNex_GALSAVIK_PrefillServiceService
        End Sub
        
        '''<remarks/>
        Public Event getPrifillDetailsCompleted As getPrifillDetailsCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://prifill.org/wsdl", ResponseNamespace:="http://prifill.org/wsdl", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getPrifillDetails(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal prefillProcessorDTO As prefillProcessorDTO) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> prefillResponseDTO
            ' Invoke finds the operation's metadata by this method name, so the string must match
            ' the method carrying the SoapDocumentMethod attribute. It posts the wrapped request
            ' and blocks until the reply is parsed. A SOAP fault from the service surfaces as a
            ' SoapException and a transport failure as a WebException, so nothing is returned in
            ' those cases.
            Dim results() As Object = Me.Invoke("getPrifillDetails", New Object() {prefillProcessorDTO})
            ' The operation has one return value and no out parameters, so results holds a single
            ' entry at index 0. If a reply lacks the return element, that entry is Nothing and the
            ' cast passes Nothing on to the caller.
            Return CType(results(0),prefillResponseDTO)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getPrifillDetailsAsync(ByVal prefillProcessorDTO As prefillProcessorDTO)
            ' Passes no user state, so the completion event reports UserState as Nothing and
            ' concurrent calls started this way can't be told apart by it.
            Me.getPrifillDetailsAsync(prefillProcessorDTO, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getPrifillDetailsAsync(ByVal prefillProcessorDTO As prefillProcessorDTO, ByVal userState As Object)
            ' The callback is created only on the first asynchronous call; later calls skip this
            ' and use the stored delegate.
            If (Me.getPrifillDetailsOperationCompleted Is Nothing) Then
                Me.getPrifillDetailsOperationCompleted = AddressOf Me.OngetPrifillDetailsOperationCompleted
            End If
            ' InvokeAsync returns at once while the request runs in the background. The callback
            ' is posted through the synchronization context that was current when this call was
            ' made, which in a UI application means the UI thread. Failures are not thrown here
            ' but arrive later in the completion arguments.
            Me.InvokeAsync("getPrifillDetails", New Object() {prefillProcessorDTO}, Me.getPrifillDetailsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback: receives the protocol's InvokeCompletedEventArgs for this request
        ''' and re-raises it as the typed event for this operation.
        ''' </summary>
        Private Sub OngetPrifillDetailsOperationCompleted(ByVal arg As Object)
            ' getPrifillDetailsCompletedEvent is the hidden backing field VB creates for the
            ' event. Checking it skips building event arguments when no handler is attached, so
            ' the outcome of an unobserved call is dropped.
            If (Not (Me.getPrifillDetailsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState pass through unchanged. Handlers need to
                ' look at Error and Cancelled before relying on the result.
                RaiseEvent getPrifillDetailsCompleted(Me, New getPrifillDetailsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Request record sent as the single wrapped parameter. The type sits in the service's
    ''' namespace, but each property is written unqualified, so its child elements appear without a
    ''' namespace inside the request element. DebuggerStepThrough makes the debugger step over these
    ''' accessors.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1055.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://prifill.org/wsdl")>  _
    Public Class prefillProcessorDTO
        
        ''' <summary>
        ''' Every field is a String that starts as Nothing. XmlSerializer leaves a Nothing member
        ''' out of the request entirely, while an empty string is sent as an empty element. The
        ''' service therefore sees a missing element in one case and an empty one in the other.
        ''' </summary>
        Private bpIDField As String
        
        Private bpIDOneField As String
        
        Private bpIDTwoField As String
        
        Private bpNumberField As String
        
        Private bpNumberOneField As String
        
        Private bpNumberTwoField As String
        
        Private callIDField As String
        
        Private categoryField As String
        
        Private changeAgreeAccountField As String
        
        Private chargeIDField As String
        
        Private countryFormField As String
        
        Private dynStringInFiveField As String
        
        Private dynStringInFourField As String
        
        Private dynStringInOneField As String
        
        Private dynStringInThreeField As String
        
        Private dynStringInTwoField As String
        
        Private formIDField As String
        
        Private montrContriField As String
        
        Private propBusActFormField As String
        
        Private serviceRequestNumberField As String
        
        Private serviceRequestNumberOneField As String
        
        Private serviceRequestNumberTwoField As String
        
        Private sidField As String
        
        Private stateFormField As String
        
        ''' <summary>
        ''' Held as text like every other field, so any number must be formatted by the caller
        ''' before it is set; nothing here checks the format.
        ''' </summary>
        Private totalNumPartnersField As String
        
        ''' <summary>
        ''' Each property is a plain pass-through with no trimming or validation. The serializer
        ''' writes elements in declaration order, so reordering or renaming a property changes the
        ''' request XML the service receives.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property bpID() As String
            Get
                Return Me.bpIDField
            End Get
            Set
                Me.bpIDField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property bpIDOne() As String
            Get
                Return Me.bpIDOneField
            End Get
            Set
                Me.bpIDOneField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property bpIDTwo() As String
            Get
                Return Me.bpIDTwoField
            End Get
            Set
                Me.bpIDTwoField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property bpNumber() As String
            Get
                Return Me.bpNumberField
            End Get
            Set
                Me.bpNumberField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property bpNumberOne() As String
            Get
                Return Me.bpNumberOneField
            End Get
            Set
                Me.bpNumberOneField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property bpNumberTwo() As String
            Get
                Return Me.bpNumberTwoField
            End Get
            Set
                Me.bpNumberTwoField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property callID() As String
            Get
                Return Me.callIDField
            End Get
            Set
                Me.callIDField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property category() As String
            Get
                Return Me.categoryField
            End Get
            Set
                Me.categoryField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property changeAgreeAccount() As String
            Get
                Return Me.changeAgreeAccountField
            End Get
            Set
                Me.changeAgreeAccountField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property chargeID() As String
            Get
                Return Me.chargeIDField
            End Get
            Set
                Me.chargeIDField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property countryForm() As String
            Get
                Return Me.countryFormField
            End Get
            Set
                Me.countryFormField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property dynStringInFive() As String
            Get
                Return Me.dynStringInFiveField
            End Get
            Set
                Me.dynStringInFiveField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property dynStringInFour() As String
            Get
                Return Me.dynStringInFourField
            End Get
            Set
                Me.dynStringInFourField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property dynStringInOne() As String
            Get
                Return Me.dynStringInOneField
            End Get
            Set
                Me.dynStringInOneField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property dynStringInThree() As String
            Get
                Return Me.dynStringInThreeField
            End Get
            Set
                Me.dynStringInThreeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property dynStringInTwo() As String
            Get
                Return Me.dynStringInTwoField
            End Get
            Set
                Me.dynStringInTwoField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property formID() As String
            Get
                Return Me.formIDField
            End Get
            Set
                Me.formIDField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property montrContri() As String
            Get
                Return Me.montrContriField
            End Get
            Set
                Me.montrContriField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property propBusActForm() As String
            Get
                Return Me.propBusActFormField
            End Get
            Set
                Me.propBusActFormField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property serviceRequestNumber() As String
            Get
                Return Me.serviceRequestNumberField
            End Get
            Set
                Me.serviceRequestNumberField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property serviceRequestNumberOne() As String
            Get
                Return Me.serviceRequestNumberOneField
            End Get
            Set
                Me.serviceRequestNumberOneField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property serviceRequestNumberTwo() As String
            Get
                Return Me.serviceRequestNumberTwoField
            End Get
            Set
                Me.serviceRequestNumberTwoField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property sid() As String
            Get
                Return Me.sidField
            End Get
            Set
                Me.sidField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property stateForm() As String
            Get
                Return Me.stateFormField
            End Get
            Set
                Me.stateFormField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property totalNumPartners() As String
            Get
                Return Me.totalNumPartnersField
            End Get
            Set
                Me.totalNumPartnersField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One status message inside the response. There is one instance per messageDtails element, and
    ''' all four values are kept as text exactly as received.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1055.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://prifill.org/wsdl")>  _
    Public Class messageTabItemDetailsDTO
        
        ''' <summary>
        ''' Each field stays Nothing when the reply omits the matching element, because
        ''' deserialization fills in no defaults for strings.
        ''' </summary>
        Private idField As String
        
        Private messageNumberField As String
        
        Private messageTextField As String
        
        Private typeField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property messageNumber() As String
            Get
                Return Me.messageNumberField
            End Get
            Set
                Me.messageNumberField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property messageText() As String
            Get
                Return Me.messageTextField
            End Get
            Set
                Me.messageTextField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property type() As String
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Record returned by the prefill service: a flag, the status messages and a status text.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1055.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://prifill.org/wsdl")>  _
    Public Class prefillResponseDTO
        
        ''' <summary>
        ''' Short is a value type, so a reply without a flag element leaves 0, which can't be told
        ''' apart from an explicit 0. Text that isn't an integer within the Short range makes
        ''' deserialization of the whole response fail.
        ''' </summary>
        Private flagField As Short
        
        ''' <summary>
        ''' Array of message records, filled from the repeated messageDtails elements as the reply
        ''' is read.
        ''' </summary>
        Private messageDtailsField() As messageTabItemDetailsDTO
        
        Private statusField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property flag() As Short
            Get
                Return Me.flagField
            End Get
            Set
                Me.flagField = value
            End Set
        End Property
        
        ''' <summary>
        ''' There is no XmlArray wrapper, so each entry appears as its own messageDtails element
        ''' directly under the return element; three entries give three sibling elements. IsNullable
        ''' lets a Nothing entry travel as an element marked xsi:nil. A reply with no such elements
        ''' can leave the whole array Nothing, so check it before looping.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("messageDtails", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public Property messageDtails() As messageTabItemDetailsDTO()
            Get
                Return Me.messageDtailsField
            End Get
            Set
                Me.messageDtailsField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Status text is passed through as received; no code here compares it to expected values
        ''' or relates it to the flag.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property status() As String
            Get
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1055.0")>  _
    Public Delegate Sub getPrifillDetailsCompletedEventHandler(ByVal sender As Object, ByVal e As getPrifillDetailsCompletedEventArgs)
End Namespace
