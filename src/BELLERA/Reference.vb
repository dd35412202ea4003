' Provides a SOAP client for a remote prefill service, along with the XML-serializable request and
' response types it exchanges. NCAPrefillService offers two operations. Each can be called
' synchronously through Invoke or asynchronously through InvokeAsync. On the async path,
' completion goes through a cached SendOrPostCallback to a private handler, which wraps the raw
' results in a typed event-args class and raises the matching public event. The endpoint is read
' from application settings in the constructor, and the shadowed Url and UseDefaultCredentials
' properties share a flag that decides whether moving away from a localhost endpoint should drop
' default credentials. The DTO classes are plain field-backed properties whose attributes drive
' XmlSerializer, and paired Specified flags decide whether value-type elements are written at all.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace BELLERA
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1055.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="NCAPrefillServicePortBinding", [Namespace]:="http://ncaprifill.org/wsdl")>  _
    Partial Public Class NCAPrefillService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Cached completion delegate for getNCAPrefillDetailsAsync. It stays Nothing until the
        ''' first async call creates it, and every later async call on this instance reuses the same
        ''' delegate instead of allocating a new one.
        ''' </summary>
        Private getNCAPrefillDetailsOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached completion delegate for getNCAStampDutyPrefillDetailsAsync, created lazily in the
        ''' same way as the one above.
        ''' </summary>
        Private getNCAStampDutyPrefillDetailsOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Records whether the UseDefaultCredentials setting was decided on purpose, either by a
        ''' caller through the property or by the constructor for a non-local endpoint. While it is
        ''' False, the Url setter may switch default credentials off. Nothing in this class ever
        ''' sets it back to False after the constructor, so once it is True the Url setter leaves
        ''' credentials alone for the life of the instance.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' The endpoint comes from application settings, so pointing the client at another
            ' server is a configuration change. Assigning through Me.Url runs the shadowed setter
            ' below rather than the base setter.
            Me.Url = Global.BrireNex.My.MySettings.Default.BrireNex_BELLERA_PrefillServiceService
            ' For a localhost endpoint on port 1024 or above, default credentials are switched on
            ' but marked as automatic, so a later move to a non-local Url can undo them. Any other
            ' endpoint marks the setting as explicit.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' Assigning Me.UseDefaultCredentials on the line above went through the shadowed
                ' setter, which set the flag to True. It has to be cleared afterwards. Swapping
                ' these two lines would leave the flag True, and the Url setter would then never
                ' revert the credentials.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                Me.useDefaultCredentialsSetExplicitly = true
            End If
            ' Every request from this instance carries this fixed User-Agent header unless a
            ' caller assigns another value.
            Me.UserAgent = "Mozilla/3.0 (compatible; Spider 1.0; Windows)"

        End Sub

        ''' <summary>
        ''' Shadows rather than overrides the base Url. The credential logic therefore runs only
        ''' when the property is reached through an NCAPrefillService reference, not through a
        ''' variable typed as the base class.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Default credentials are dropped only when all three conditions hold: the current
                ' URL is localhost on port 1024 or above, the credential choice was automatic, and
                ' the new URL is not such a localhost URL. For example, moving from localhost port
                ' 8080 to a remote host turns them off, while moving to localhost port 9090 keeps
                ' them on.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly so the flag stays False. Going through the
                    ' shadowed setter would mark the choice as explicit.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The new value is stored only after the test, because the test reads the old
                ' value from MyBase.Url.
                MyBase.Url = value
            End Set
        End Property

        ''' <summary>
        ''' Any assignment, even of the current value, marks the choice as explicit. From then on
        ''' the Url setter stops adjusting credentials.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                ' The base value is stored first and then the flag is raised. Both happen on every
                ' set, with no comparison against the old value.
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property

        '''<remarks/>
        Public Event getNCAPrefillDetailsCompleted As getNCAPrefillDetailsCompletedEventHandler

        '''<remarks/>
        Public Event getNCAStampDutyPrefillDetailsCompleted As getNCAStampDutyPrefillDetailsCompletedEventHandler

        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://ncaprifill.org/wsdl", ResponseNamespace:="http://ncaprifill.org/wsdl", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getNCAPrefillDetails(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal NCAPrefillProcessorDTO As ncaPrefillRequestDTO) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ncaPrefillResponseDTO
            ' Invoke serializes the argument as the wrapped, literal SOAP body described by the
            ' attribute above, posts it to Url and returns the deserialized return values. Here
            ' the array holds a single element, the response. SOAP faults and transport errors
            ' surface as exceptions from Invoke rather than as a result.
            Dim results() As Object = Me.Invoke("getNCAPrefillDetails", New Object() {NCAPrefillProcessorDTO})
            ' If the deserialized value is Nothing, CType passes Nothing through, so callers
            ' receive Nothing rather than an exception.
            Return CType(results(0),ncaPrefillResponseDTO)
        End Function

        '''<remarks/>
        Public Overloads Sub getNCAPrefillDetailsAsync(ByVal NCAPrefillProcessorDTO As ncaPrefillRequestDTO)
            ' Passes Nothing as the user state, so handlers of the completed event cannot use the
            ' state to tell this call apart from others started through this overload.
            Me.getNCAPrefillDetailsAsync(NCAPrefillProcessorDTO, Nothing)
        End Sub

        '''<remarks/>
        Public Overloads Sub getNCAPrefillDetailsAsync(ByVal NCAPrefillProcessorDTO As ncaPrefillRequestDTO, ByVal userState As Object)
            ' The callback is created on the first async call only. Later calls reuse it, so the
            ' handler is bound once per instance.
            If (Me.getNCAPrefillDetailsOperationCompleted Is Nothing) Then
                Me.getNCAPrefillDetailsOperationCompleted = AddressOf Me.OngetNCAPrefillDetailsOperationCompleted
            End If
            ' Returns at once. When the call finishes, the base class calls the cached callback
            ' with an InvokeCompletedEventArgs that carries the results, any error, the
            ' cancellation state and the same userState. The callback is posted through the
            ' synchronization context captured when the call started.
            Me.InvokeAsync("getNCAPrefillDetails", New Object() {NCAPrefillProcessorDTO}, Me.getNCAPrefillDetailsOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Turns the untyped completion object from InvokeAsync into the typed public event.
        ''' </summary>
        Private Sub OngetNCAPrefillDetailsOperationCompleted(ByVal arg As Object)
            ' getNCAPrefillDetailsCompletedEvent is the hidden backing delegate that Visual Basic
            ' creates for the event. It is Nothing when no handler is attached, and in that case
            ' the outcome, including any error, is dropped without notice.
            If (Not (Me.getNCAPrefillDetailsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results are passed on unchecked. A failure does not throw here but travels
                ' inside the event args until a handler reads Result.
                RaiseEvent getNCAPrefillDetailsCompleted(Me, New getNCAPrefillDetailsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://ncaprifill.org/wsdl", ResponseNamespace:="http://ncaprifill.org/wsdl", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getNCAStampDutyPrefillDetails(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal NCAStampDutyPrefillProcessorDTO As ncaStampDutyPrefillRequestDTO) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ncaStampDutyPrefillResponseDTO
            ' Same request and response handling as getNCAPrefillDetails, applied to the
            ' stamp-duty operation and its own request and response types.
            Dim results() As Object = Me.Invoke("getNCAStampDutyPrefillDetails", New Object() {NCAStampDutyPrefillProcessorDTO})
            Return CType(results(0),ncaStampDutyPrefillResponseDTO)
        End Function

        '''<remarks/>
        Public Overloads Sub getNCAStampDutyPrefillDetailsAsync(ByVal NCAStampDutyPrefillProcessorDTO As ncaStampDutyPrefillRequestDTO)
            ' Passes Nothing as the user state, as the prefill overload does.
            Me.getNCAStampDutyPrefillDetailsAsync(NCAStampDutyPrefillProcessorDTO, Nothing)
        End Sub

        '''<remarks/>
        Public Overloads Sub getNCAStampDutyPrefillDetailsAsync(ByVal NCAStampDutyPrefillProcessorDTO As ncaStampDutyPrefillRequestDTO, ByVal userState As Object)
            ' Binds the stamp-duty completion handler once per instance. It is kept separate from
            ' the prefill callback so the two operations raise their own events.
            If (Me.getNCAStampDutyPrefillDetailsOperationCompleted Is Nothing) Then
                Me.getNCAStampDutyPrefillDetailsOperationCompleted = AddressOf Me.OngetNCAStampDutyPrefillDetailsOperationCompleted
            End If
            ' Completion arrives later through the callback with the same userState. Errors come
            ' back inside the event args instead of being thrown here.
            Me.InvokeAsync("getNCAStampDutyPrefillDetails", New Object() {NCAStampDutyPrefillProcessorDTO}, Me.getNCAStampDutyPrefillDetailsOperationCompleted, userState)
        End Sub

        Private Sub OngetNCAStampDutyPrefillDetailsOperationCompleted(ByVal arg As Object)
            ' Skips raising the event when no handler is attached to
            ' getNCAStampDutyPrefillDetailsCompleted. Its backing delegate is Nothing in that
            ' case.
            If (Not (Me.getNCAStampDutyPrefillDetailsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Copies results, error, cancellation and user state into the typed args. Result
                ' reads the first element only after the error checks.
                RaiseEvent getNCAStampDutyPrefillDetailsCompleted(Me, New getNCAStampDutyPrefillDetailsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Forwards to the base class. userState must be the same object that was given to the
            ' Async overload for the pending call to be found.
            MyBase.CancelAsync(userState)
        End Sub

        ''' <summary>
        ''' Treats a URL as local only when its host equals localhost, compared case-insensitively,
        ''' and its port is 1024 or above. Localhost on port 80, or a loopback IP address, returns
        ''' False.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing or empty input counts as not local, so the Url setter can pass a base URL
            ' that has never been assigned.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A relative or malformed URL makes the Uri constructor throw UriFormatException,
            ' which propagates to the constructor or the Url setter that called this.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Uri.Port supplies the scheme's default when no port is written. An https localhost
            ' URL without a port therefore has port 443 and is not treated as local.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1055.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ncaprifill.org/wsdl")>  _
    Partial Public Class ncaPrefillRequestDTO
        
        ''' <summary>
        ''' Request body for getNCAPrefillDetails. All eleven members are strings, and XmlSerializer
        ''' omits any left as Nothing. The Unqualified form on each element writes the children
        ''' without the service namespace, while the wrapper element carries it.
        ''' </summary>
        Private callIDField As String
        
        Private chargeIdField As String
        
        Private cinField As String
        
        Private dinField As String
        
        Private fcrnField As String
        
        Private formIDField As String
        
        Private inputField As String
        
        Private panPassportField As String
        
        Private purposeRField As String
        
        Private sidField As String
        
        Private srnField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property callID() As String
            Get
                Return Me.callIDField
            End Get
            Set
                Me.callIDField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property chargeId() As String
            Get
                Return Me.chargeIdField
            End Get
            Set
                Me.chargeIdField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property cin() As String
            Get
                Return Me.cinField
            End Get
            Set
                Me.cinField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property din() As String
            Get
                Return Me.dinField
            End Get
            Set
                Me.dinField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property fcrn() As String
            Get
                Return Me.fcrnField
            End Get
            Set
                Me.fcrnField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property formID() As String
            Get
                Return Me.formIDField
            End Get
            Set
                Me.formIDField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property input() As String
            Get
                Return Me.inputField
            End Get
            Set
                Me.inputField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property panPassport() As String
            Get
                Return Me.panPassportField
            End Get
            Set
                Me.panPassportField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property purposeR() As String
            Get
                Return Me.purposeRField
            End Get
            Set
                Me.purposeRField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property sid() As String
            Get
                Return Me.sidField
            End Get
            Set
                Me.sidField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property srn() As String
            Get
                Return Me.srnField
            End Get
            Set
                Me.srnField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1055.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ncaprifill.org/wsdl")>  _
    Partial Public Class ncaStampDutyPrefillResponseDTO
        
        ''' <summary>
        ''' flag has no Specified partner. It is therefore always written, and it reads as 0 when
        ''' the element is missing from a response.
        ''' </summary>
        Private flagField As Short
        
        ''' <summary>
        ''' Holds the repeated messageDtails elements, which sit directly under the response with no
        ''' wrapper element. It may be Nothing when the response has none. Because IsNullable is
        ''' True, an element marked nil becomes a Nothing entry in the array, so check each item
        ''' before using it.
        ''' </summary>
        Private messageDtailsField() As messageTabItemDetailsDTO
        
        ''' <summary>
        ''' Each of the three amounts pairs with a Specified flag. On reading, a flag becomes True
        ''' only if its element was present. A zero amount with its flag False therefore means the
        ''' service sent no value, not a value of zero.
        ''' </summary>
        Private stampAoAAmtField As Decimal
        
        ''' <summary>
        ''' When this object is built in code and serialized, this must be set True, or stampAoAAmt
        ''' is left out of the XML. XmlIgnore keeps the flag itself off the wire.
        ''' </summary>
        Private stampAoAAmtFieldSpecified As Boolean
        
        ''' <summary>
        ''' Read stampDutyAmt only together with stampDutyAmtSpecified, by the same rule as the
        ''' other amounts.
        ''' </summary>
        Private stampDutyAmtField As Decimal
        
        Private stampDutyAmtFieldSpecified As Boolean
        
        ''' <summary>
        ''' stampMoAAmt follows the same rule, with its presence shown by stampMoAAmtSpecified.
        ''' </summary>
        Private stampMoAAmtField As Decimal
        
        Private stampMoAAmtFieldSpecified As Boolean
        
        ''' <summary>
        ''' Plain string with no Specified partner. It is Nothing when the element is absent.
        ''' </summary>
        Private statusField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property flag() As Short
            Get
                Return Me.flagField
            End Get
            Set
                Me.flagField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("messageDtails", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public Property messageDtails() As messageTabItemDetailsDTO()
            Get
                Return Me.messageDtailsField
            End Get
            Set
                Me.messageDtailsField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property stampAoAAmt() As Decimal
            Get
                Return Me.stampAoAAmtField
            End Get
            Set
                Me.stampAoAAmtField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property stampAoAAmtSpecified() As Boolean
            Get
                Return Me.stampAoAAmtFieldSpecified
            End Get
            Set
                Me.stampAoAAmtFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property stampDutyAmt() As Decimal
            Get
                Return Me.stampDutyAmtField
            End Get
            Set
                Me.stampDutyAmtField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property stampDutyAmtSpecified() As Boolean
            Get
                Return Me.stampDutyAmtFieldSpecified
            End Get
            Set
                Me.stampDutyAmtFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property stampMoAAmt() As Decimal
            Get
                Return Me.stampMoAAmtField
            End Get
            Set
                Me.stampMoAAmtField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property stampMoAAmtSpecified() As Boolean
            Get
                Return Me.stampMoAAmtFieldSpecified
            End Get
            Set
                Me.stampMoAAmtFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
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
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1055.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ncaprifill.org/wsdl")>  _
    Partial Public Class messageTabItemDetailsDTO
        
        ''' <summary>
        ''' One message entry in a response. All four members are strings, so a messageNumber that
        ''' looks numeric is kept as text and compared as text.
        ''' </summary>
        Private idField As String
        
        Private messageNumberField As String
        
        Private messageTextField As String
        
        Private typeField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property messageNumber() As String
            Get
                Return Me.messageNumberField
            End Get
            Set
                Me.messageNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property messageText() As String
            Get
                Return Me.messageTextField
            End Get
            Set
                Me.messageTextField = value
            End Set
        End Property
        
        '''<remarks/>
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
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1055.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ncaprifill.org/wsdl")>  _
    Partial Public Class ncaStampDutyPrefillRequestDTO
        
        ''' <summary>
        ''' Request body for getNCAStampDutyPrefillDetails. Its string members are omitted when
        ''' Nothing, and its date and amounts are omitted unless their flags are set.
        ''' </summary>
        Private cinField As String
        
        ''' <summary>
        ''' dateOne is written as an XML dateTime, but only when dateOneSpecified is True. Assigning
        ''' the date alone leaves the element out of the request.
        ''' </summary>
        Private dateOneField As Date
        
        ''' <summary>
        ''' Defaults to False, so a new request omits dateOne until code sets this to True.
        ''' </summary>
        Private dateOneFieldSpecified As Boolean
        
        ''' <summary>
        ''' existingShareCapital and revisedShareCapital also need their Specified flags set to True
        ''' to be sent. A value of 0 with the flag True is sent as zero.
        ''' </summary>
        Private existingShareCapitalField As Decimal
        
        Private existingShareCapitalFieldSpecified As Boolean
        
        Private formIDField As String
        
        Private revisedShareCapitalField As Decimal
        
        Private revisedShareCapitalFieldSpecified As Boolean
        
        ''' <summary>
        ''' Sent as free text; nothing here checks its value.
        ''' </summary>
        Private shareCapitalFlagField As String
        
        Private srnField As String
        
        Private stateCodeField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property cin() As String
            Get
                Return Me.cinField
            End Get
            Set
                Me.cinField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property dateOne() As Date
            Get
                Return Me.dateOneField
            End Get
            Set
                Me.dateOneField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property dateOneSpecified() As Boolean
            Get
                Return Me.dateOneFieldSpecified
            End Get
            Set
                Me.dateOneFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property existingShareCapital() As Decimal
            Get
                Return Me.existingShareCapitalField
            End Get
            Set
                Me.existingShareCapitalField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property existingShareCapitalSpecified() As Boolean
            Get
                Return Me.existingShareCapitalFieldSpecified
            End Get
            Set
                Me.existingShareCapitalFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property formID() As String
            Get
                Return Me.formIDField
            End Get
            Set
                Me.formIDField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property revisedShareCapital() As Decimal
            Get
                Return Me.revisedShareCapitalField
            End Get
            Set
                Me.revisedShareCapitalField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property revisedShareCapitalSpecified() As Boolean
            Get
                Return Me.revisedShareCapitalFieldSpecified
            End Get
            Set
                Me.revisedShareCapitalFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property shareCapitalFlag() As String
            Get
                Return Me.shareCapitalFlagField
            End Get
            Set
                Me.shareCapitalFlagField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property srn() As String
            Get
                Return Me.srnField
            End Get
            Set
                Me.srnField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property stateCode() As String
            Get
                Return Me.stateCodeField
            End Get
            Set
                Me.stateCodeField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1055.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ncaprifill.org/wsdl")>  _
    Partial Public Class ncaPrefillResponseDTO
        
        ''' <summary>
        ''' Same flag, message and status shape as the stamp-duty response, without the amounts.
        ''' flag reads as 0 when absent, and messageDtails may be Nothing or contain Nothing
        ''' entries.
        ''' </summary>
        Private flagField As Short
        
        Private messageDtailsField() As messageTabItemDetailsDTO
        
        Private statusField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property flag() As Short
            Get
                Return Me.flagField
            End Get
            Set
                Me.flagField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("messageDtails", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true)>  _
        Public Property messageDtails() As messageTabItemDetailsDTO()
            Get
                Return Me.messageDtailsField
            End Get
            Set
                Me.messageDtailsField = value
            End Set
        End Property
        
        '''<remarks/>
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
    Public Delegate Sub getNCAPrefillDetailsCompletedEventHandler(ByVal sender As Object, ByVal e As getNCAPrefillDetailsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1055.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class getNCAPrefillDetailsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw results array from InvokeAsync. Only its first element is ever read.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in this assembly, such as the client's completion handler, can
        ''' create these args.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ncaPrefillResponseDTO
            Get
                ' Throws before touching results when the call failed or was cancelled: a
                ' TargetInvocationException wrapping the stored error, or an
                ' InvalidOperationException for a cancellation. Check Error and Cancelled first to
                ' avoid the exception.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),ncaPrefillResponseDTO)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1055.0")>  _
    Public Delegate Sub getNCAStampDutyPrefillDetailsCompletedEventHandler(ByVal sender As Object, ByVal e As getNCAStampDutyPrefillDetailsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1055.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class getNCAStampDutyPrefillDetailsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw results array for the stamp-duty call. Result reads only its first element.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ncaStampDutyPrefillResponseDTO
            Get
                ' Throws on a stored error or a cancellation, as the prefill args do, before
                ' casting the first result.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),ncaStampDutyPrefillResponseDTO)
            End Get
        End Property
    End Class
End Namespace
