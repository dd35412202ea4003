' Typed completion arguments for an asynchronous prefill call, which keep the raw results array
' and expose its first element as a prefillResponseDTO.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services


Namespace GALSAVIK
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1055.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class getPrifillDetailsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As prefillResponseDTO
            Get
                ' Rethrows a stored error, or throws on cancellation, before reading results, so
                ' check Error and Cancelled first.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),prefillResponseDTO)
            End Get
        End Property
    End Class
    
End Namespace
