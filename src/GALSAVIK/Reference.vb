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
        
        Private getPrifillDetailsOperationCompleted As System.Threading.SendOrPostCallback
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            Me.Url = Global.BrireNex.My.MySettings.Default.BrireNex_GALSAVIK_PrefillServiceService
        End Sub
        
        '''<remarks/>
        Public Event getPrifillDetailsCompleted As getPrifillDetailsCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://prifill.org/wsdl", ResponseNamespace:="http://prifill.org/wsdl", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getPrifillDetails(<System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> ByVal prefillProcessorDTO As prefillProcessorDTO) As <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> prefillResponseDTO
            Dim results() As Object = Me.Invoke("getPrifillDetails", New Object() {prefillProcessorDTO})
            Return CType(results(0),prefillResponseDTO)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getPrifillDetailsAsync(ByVal prefillProcessorDTO As prefillProcessorDTO)
            Me.getPrifillDetailsAsync(prefillProcessorDTO, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getPrifillDetailsAsync(ByVal prefillProcessorDTO As prefillProcessorDTO, ByVal userState As Object)
            If (Me.getPrifillDetailsOperationCompleted Is Nothing) Then
                Me.getPrifillDetailsOperationCompleted = AddressOf Me.OngetPrifillDetailsOperationCompleted
            End If
            Me.InvokeAsync("getPrifillDetails", New Object() {prefillProcessorDTO}, Me.getPrifillDetailsOperationCompleted, userState)
        End Sub
        
        Private Sub OngetPrifillDetailsOperationCompleted(ByVal arg As Object)
            If (Not (Me.getPrifillDetailsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getPrifillDetailsCompleted(Me, New getPrifillDetailsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1055.0")>  _
    Public Delegate Sub getPrifillDetailsCompletedEventHandler(ByVal sender As Object, ByVal e As getPrifillDetailsCompletedEventArgs)
End Namespace
