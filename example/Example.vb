' Calls the prefill services at the addresses in the library's settings and prints the answers.
' Arguments: CIN FORM-ID EXISTING-SHARE-CAPITAL REVISED-SHARE-CAPITAL SERVICE-REQUEST-NUMBER
Imports System.Globalization
Imports System.Threading
Imports BrireNex.BELLERA
Imports BrireNex.GALSAVIK

Module Example

    ''' <summary>
    ''' Needs five arguments. With fewer, the first missing args(n) throws IndexOutOfRangeException,
    ''' after any earlier call has already printed.
    ''' </summary>
    Sub Main(args As String())
        Dim service As New NCAPrefillService()
        Dim details As ncaPrefillResponseDTO = service.getNCAPrefillDetails(New ncaPrefillRequestDTO With {.cin = args(0), .formID = args(1)})
        Console.WriteLine("getNCAPrefillDetails: status {0}, flag {1}", details.status, details.flag)
        Print(details.messageDtails)

        ' XmlSerializer sends each decimal only because its Specified flag is True. The invariant
        ' culture reads 2500.5 the same way under any locale, and other text throws
        ' FormatException.
        Dim stampDuty As ncaStampDutyPrefillResponseDTO = service.getNCAStampDutyPrefillDetails(New ncaStampDutyPrefillRequestDTO With {
            .cin = args(0),
            .existingShareCapital = Decimal.Parse(args(2), CultureInfo.InvariantCulture), .existingShareCapitalSpecified = True,
            .revisedShareCapital = Decimal.Parse(args(3), CultureInfo.InvariantCulture), .revisedShareCapitalSpecified = True})
        Console.WriteLine("getNCAStampDutyPrefillDetails: status {0}, flag {1}", stampDuty.status, stampDuty.flag)
        Print(stampDuty.messageDtails)
        ' A False Specified flag means the answer lacked that amount, which then holds only its
        ' default of 0.
        If stampDuty.stampDutyAmtSpecified Then Console.WriteLine("  stampDutyAmt: {0}", stampDuty.stampDutyAmt)
        If stampDuty.stampAoAAmtSpecified Then Console.WriteLine("  stampAoAAmt: {0}", stampDuty.stampAoAAmt)
        If stampDuty.stampMoAAmtSpecified Then Console.WriteLine("  stampMoAAmt: {0}", stampDuty.stampMoAAmt)

        Dim prefill As New PrefillServiceService()
        ' The async call returns at once, so Main blocks on this until the handler has run.
        ' Without it, Main could return before anything is printed.
        Dim done As New ManualResetEvent(False)
        AddHandler prefill.getPrifillDetailsCompleted,
            Sub(sender, e)
                ' Reading e.Result after a failed call throws, so Error is checked first.
                If e.Error IsNot Nothing Then
                    Console.WriteLine("getPrifillDetails failed: {0}", e.Error.Message)
                Else
                    Console.WriteLine("getPrifillDetails: status {0}, flag {1}", e.Result.status, e.Result.flag)
                    ' The namespace is spelled out because both imported namespaces define
                    ' messageTabItemDetailsDTO.
                    For Each message As BrireNex.GALSAVIK.messageTabItemDetailsDTO In If(e.Result.messageDtails, {})
                        Console.WriteLine("  {0}: {1}", message.id, message.messageText)
                    Next
                End If
                ' This is set on both paths, or WaitOne below would block forever.
                done.Set()
            End Sub
        prefill.getPrifillDetailsAsync(New prefillProcessorDTO With {.formID = args(1), .serviceRequestNumber = args(4)})
        done.WaitOne()
    End Sub

    Private Sub Print(messages As BrireNex.BELLERA.messageTabItemDetailsDTO())
        ' A Nothing array counts as empty, so nothing is printed.
        For Each message As BrireNex.BELLERA.messageTabItemDetailsDTO In If(messages, {})
            Console.WriteLine("  {0}: {1}", message.id, message.messageText)
        Next
    End Sub

End Module
