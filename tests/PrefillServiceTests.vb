Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Threading
Imports BrireNex.BELLERA
Imports BrireNex.GALSAVIK
Imports Xunit

''' <summary>
''' Every fact talks over HTTP to one PrefillStandIn server on localhost. It answers with one
''' messageDtails entry for each request element it received, with id set to the element name and
''' messageText to its text.
''' </summary>
Public Class PrefillServiceTests

    ''' <summary>
    ''' This is initialised once, before StandInPort is first read, so all facts share the same
    ''' server and port.
    ''' </summary>
    Private Shared ReadOnly StandInPort As Integer = StartStandIn()

    Private Shared Function FreePort() As Integer
        ' Binding to port 0 lets the system pick a free port. Stopping the probe releases that
        ' port, either for the server or for a fact that needs a port where nothing listens.
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        Return port
    End Function

    Private Shared Function StartStandIn() As Integer
        Dim port As Integer = FreePort()
        PrefillStandIn.PrefillStandIn.Start(port)
        Return port
    End Function

    Private Shared Function NcaService(Optional port As Integer = 0) As NCAPrefillService
        ' Port 0 selects the shared server. The server answers a POST on any path, so the path
        ' does not choose the operation.
        Return New NCAPrefillService() With {.Url = "http://localhost:" & If(port = 0, StandInPort, port) & "/NCAPrefillService"}
    End Function

    Private Shared Function Ids(messages As BrireNex.BELLERA.messageTabItemDetailsDTO()) As String()
        ' Produces id=messageText pairs in response order, such as cin=U123. The messages array
        ' must not be Nothing.
        Return messages.Select(Function(m) m.id & "=" & m.messageText).ToArray()
    End Function

    ' Runs start with a callback for the completed event, and waits for that event's args.
    Private Shared Function Completed(Of T)(start As Action(Of Action(Of T))) As T
        Dim done As New ManualResetEventSlim()
        Dim args As T = Nothing
        start(Sub(e)
                  args = e
                  done.Set()
              End Sub)
        ' Ten seconds bound the wait, so a missing completed event fails the fact instead of
        ' hanging it.
        Assert.True(done.Wait(10000))
        Return args
    End Function

    <Fact>
    Public Sub GetNCAPrefillDetails_SendsTheFieldsSetAndReadsTheAnswer()
        Dim result As ncaPrefillResponseDTO = NcaService().getNCAPrefillDetails(New ncaPrefillRequestDTO With {.cin = "U123", .formID = "MGT-7"})
        ' Only the two set properties are sent, because null strings are left out of the XML. So
        ' two entries come back, and because they carry text the answer is OK with flag 1.
        Assert.Equal({"cin=U123", "formID=MGT-7"}, Ids(result.messageDtails))
        Assert.Equal("OK", result.status)
        Assert.Equal(1S, result.flag)
    End Sub

    <Fact>
    Public Sub GetNCAPrefillDetailsAsync_RaisesCompletedWithResultAndUserState()
        Dim service As NCAPrefillService = NcaService()
        Dim state As New Object()
        Dim args As getNCAPrefillDetailsCompletedEventArgs = Completed(Of getNCAPrefillDetailsCompletedEventArgs)(Sub(finish)
            AddHandler service.getNCAPrefillDetailsCompleted, Sub(sender, e) finish(e)
            service.getNCAPrefillDetailsAsync(New ncaPrefillRequestDTO With {.srn = "S1"}, state)
        End Sub)
        ' The userState given to the async call comes back unchanged in the event args.
        Assert.Same(state, args.UserState)
        Assert.Equal({"srn=S1"}, Ids(args.Result.messageDtails))
    End Sub

    <Fact>
    Public Sub GetNCAStampDutyPrefillDetails_SendsSpecifiedValuesAndReadsTheAmount()
        ' dateOne is set but, as the expected messages show, it is not sent. Only the two amounts
        ' whose Specified flag is True are sent.
        Dim result As ncaStampDutyPrefillResponseDTO = NcaService().getNCAStampDutyPrefillDetails(New ncaStampDutyPrefillRequestDTO With {
            .dateOne = New Date(2020, 1, 1),
            .existingShareCapital = 0D, .existingShareCapitalSpecified = True,
            .revisedShareCapital = 2500.5D, .revisedShareCapitalSpecified = True})
        ' XmlConvert writes 0D as 0 and 2500.5D as 2500.5, and the amount is 2500.5 - 0 = 2500.5.
        Assert.Equal({"existingShareCapital=0", "revisedShareCapital=2500.5"}, Ids(result.messageDtails))
        Assert.True(result.stampDutyAmtSpecified)
        Assert.Equal(2500.5D, result.stampDutyAmt)
        ' The server adds only stampDutyAmt, so the MoA amount stays unspecified.
        Assert.False(result.stampMoAAmtSpecified)
    End Sub

    <Fact>
    Public Sub GetNCAStampDutyPrefillDetailsAsync_RaisesCompletedWithResult()
        Dim service As NCAPrefillService = NcaService()
        Dim args As getNCAStampDutyPrefillDetailsCompletedEventArgs = Completed(Of getNCAStampDutyPrefillDetailsCompletedEventArgs)(Sub(finish)
            AddHandler service.getNCAStampDutyPrefillDetailsCompleted, Sub(sender, e) finish(e)
            service.getNCAStampDutyPrefillDetailsAsync(New ncaStampDutyPrefillRequestDTO With {.cin = "U9"})
        End Sub)
        Assert.Equal({"cin=U9"}, Ids(args.Result.messageDtails))
        ' Without both capital elements no amount is added, so stampDutyAmtSpecified stays False.
        Assert.False(args.Result.stampDutyAmtSpecified)
    End Sub

    <Fact>
    Public Sub CancelAsync_EndsTheCallAsCancelled()
        ' This listener accepts connections but never answers, so the call stays pending until
        ' CancelAsync.
        Dim silent As New TcpListener(IPAddress.Loopback, 0)
        silent.Start()
        Try
            Dim service As NCAPrefillService = NcaService(CType(silent.LocalEndpoint, IPEndPoint).Port)
            Dim state As New Object()
            Dim args As getNCAPrefillDetailsCompletedEventArgs = Completed(Of getNCAPrefillDetailsCompletedEventArgs)(Sub(finish)
                AddHandler service.getNCAPrefillDetailsCompleted, Sub(sender, e) finish(e)
                service.getNCAPrefillDetailsAsync(New ncaPrefillRequestDTO With {.cin = "U1"}, state)
                ' CancelAsync finds the pending call by the same userState object that was passed
                ' to getNCAPrefillDetailsAsync.
                service.CancelAsync(state)
            End Sub)
            Assert.True(args.Cancelled)
            ' On a cancelled call, Result throws InvalidOperationException instead of returning a
            ' value.
            Assert.Throws(Of InvalidOperationException)(Function() args.Result)
        Finally
            silent.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub CallsToAPortWhereNothingListens_Fail()
        Dim service As NCAPrefillService = NcaService(FreePort())
        ' Nothing listens on the released port, so the connection is refused and the synchronous
        ' call throws WebException.
        Assert.Throws(Of WebException)(Function() service.getNCAPrefillDetails(New ncaPrefillRequestDTO With {.cin = "U1"}))
        Dim args As getNCAPrefillDetailsCompletedEventArgs = Completed(Of getNCAPrefillDetailsCompletedEventArgs)(Sub(finish)
            AddHandler service.getNCAPrefillDetailsCompleted, Sub(sender, e) finish(e)
            service.getNCAPrefillDetailsAsync(New ncaPrefillRequestDTO With {.cin = "U1"})
        End Sub)
        ' The async form reports the same failure through Error, and reading Result then throws
        ' TargetInvocationException.
        Assert.NotNull(args.Error)
        Assert.Throws(Of TargetInvocationException)(Function() args.Result)
    End Sub

    <Fact>
    Public Sub UrlChange_DropsDefaultCredentialsOnlyForANonLocalHostWhileNotChosen()
        ' A new client starts with default credentials on. A local Url keeps them and a non-local
        ' host drops them, unless the caller set UseDefaultCredentials itself, as chosen does
        ' below.
        Dim service As New NCAPrefillService()
        Assert.True(service.UseDefaultCredentials)
        service.Url = "http://localhost:9090/NCAPrefillService"
        Assert.True(service.UseDefaultCredentials)
        service.Url = "http://prefill.example.org/NCAPrefillService"
        Assert.False(service.UseDefaultCredentials)

        Dim chosen As New NCAPrefillService() With {.UseDefaultCredentials = True}
        chosen.Url = "http://prefill.example.org/NCAPrefillService"
        Assert.True(chosen.UseDefaultCredentials)
    End Sub

    <Fact>
    Public Sub GetPrifillDetailsAsync_RaisesCompletedWithResultAndUserState()
        Dim service As New PrefillServiceService() With {.Url = "http://localhost:" & StandInPort & "/PrefillService"}
        Dim state As New Object()
        Dim args As getPrifillDetailsCompletedEventArgs = Completed(Of getPrifillDetailsCompletedEventArgs)(Sub(finish)
            AddHandler service.getPrifillDetailsCompleted, Sub(sender, e) finish(e)
            ' The GALSAVIK client follows the same echo rules: formID and sid come back as two
            ' entries, with status OK and flag 1.
            service.getPrifillDetailsAsync(New prefillProcessorDTO With {.formID = "F1", .sid = "7"}, state)
        End Sub)
        Assert.Same(state, args.UserState)
        Assert.Equal({"formID=F1", "sid=7"}, args.Result.messageDtails.Select(Function(m) m.id & "=" & m.messageText).ToArray())
        Assert.Equal("OK", args.Result.status)
        Assert.Equal(1S, args.Result.flag)
    End Sub

End Class
