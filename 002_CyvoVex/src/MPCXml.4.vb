' Copies one task's fields from the late-bound milestones object into module-level arrays,
' converting each returned value to a number, date or integer as it goes. Tasks are numbered from
' 1 on the source object and from 0 in the arrays. The work is split into two Try blocks:
' actual-value fields first, then baseline, earned-value, schedule, flag, number, text and
' identity fields. If the first block fails, the second still runs. Within a block, any fields
' after the one that threw are left unchanged.
Imports CyvoVex.MPCXml

Partial Module MPCXml
    ''' <summary>
    ''' The caller passes a 1-based task number, and ntask0 (ntask minus 1) must fall within the
    ''' arrays' bounds; for example, task 1 is stored at index 0.
    ''' </summary>
    Public Sub XMLGetFields(ByVal ntask As Integer)
        Dim curr As String
        Dim ntask0 As Integer
        ntask0 = ntask - 1
        Dim objmilescopy As Object
        ' Because the variable is typed as Object, every milesXML call is resolved at run time. An
        ' unknown member or a failing call throws, and the enclosing Catch handles it.
        objmilescopy = objmilestones
        Try
            xmlActualCost(ntask0) = Smartobjecttostringtodouble2(objmilescopy.milesXMLGetActualCost(ntask))
            xmlActualDuration(ntask0) = GetXMLdurationfield(Smartobjecttostringtodouble2(objmilescopy.milesXMLGetActualDuration(ntask)))
            curr = objmilescopy.milesXMLGetActualFinish(ntask)
            ' A date is stored only when SmarterIsDate accepts the string; otherwise the array
            ' slot keeps its previous value. Hours and minutes fall back to 0 when they can't be
            ' converted.
            If SmarterIsDate(curr) Then xmlActualFinishDate(ntask0) = CDate(curr)
            xmlActualFinishHour(ntask0) = SmartStringToInt(objmilescopy.milesXMLGetActualfinishhour(ntask), 0)
            xmlActualFinishMinute(ntask0) = SmartStringToInt(objmilescopy.milesXMLGetActualfinishminute(ntask), 0)

            curr = objmilescopy.milesXMLGetActualStart(ntask)
            If SmarterIsDate(curr) Then xmlActualStartDate(ntask0) = CDate(curr)
            xmlActualStartHour(ntask0) = SmartStringToInt(objmilescopy.milesXMLGetActualStarthour(ntask), 0)
            xmlActualStartMinute(ntask0) = SmartStringToInt(objmilescopy.milesXMLGetActualStartminute(ntask), 0)

        Catch ex As Exception
            ' Only a code and the method name are logged, not the exception itself. The remaining
            ' actual-value fields are skipped.
            Logerrormessage("E1", "xmlgetfields")
        End Try

        ' This block is independent of the first, so baseline and schedule fields are still read
        ' after an E1 failure.
        Try
            xmlACWP(ntask0) = Smartobjecttostringtodouble2(objmilescopy.milesXMLGetacwp(ntask))
            xmlBaselineCost(ntask0) = Smartobjecttostringtodouble2(objmilescopy.milesXMLGetBaselineCost(ntask))
            ' Baseline, early, finish, late and start dates all follow the same pattern of a
            ' guarded date plus an hour and minute that default to 0.
            curr = objmilescopy.milesxmlgetbaselinefinish(ntask)
            If SmarterIsDate(curr) Then xmlBaselineFinishDate(ntask0) = CDate(curr)
            xmlBaselineFinishHour(ntask0) = SmartStringToInt(objmilescopy.milesXMLGetBaselineFinishHour(ntask), 0)
            xmlBaselineFinishMinute(ntask0) = SmartStringToInt(objmilescopy.milesXMLGetBaselineFinishMinute(ntask), 0)
            curr = objmilescopy.milesxmlGetBaselineStart(ntask)
            If SmarterIsDate(curr) Then xmlBaselineStartDate(ntask0) = CDate(curr)
            xmlBaselineStartHour(ntask0) = SmartStringToInt(objmilescopy.milesXMLGetBaselineStartHour(ntask), 0)
            xmlBaselineStartMinute(ntask0) = SmartStringToInt(objmilescopy.milesXMLGetBaselineStartMinute(ntask), 0)


            xmlBaselineWork(ntask0) = Smartobjecttostringtodouble2(objmilescopy.milesXMLGetBaselineWork(ntask))

            xmlBCWS(ntask0) = Smartobjecttostringtodouble2(objmilescopy.milesXMLGetBCWS(ntask))

            xmlBCWP(ntask0) = Smartobjecttostringtodouble2(objmilescopy.milesXMLGetBCWP(ntask))
            xmlCost(ntask0) = Smartobjecttostringtodouble2(objmilescopy.milesXMLGetCost(ntask))
            xmlCV(ntask0) = Smartobjecttostringtodouble2(objmilescopy.milesXMLGetCV(ntask))
            xmlDuration(ntask0) = Smartstringtodouble(GetXMLdurationfield(Smartobjecttostringtodouble2(objmilescopy.milesXMLGetDuration(ntask))))
            curr = objmilescopy.milesxmlgetEarlyfinish(ntask)
            If SmarterIsDate(curr) Then xmlEarlyFinishDate(ntask0) = CDate(curr)
            xmlEarlyFinishHour(ntask0) = SmartStringToInt(objmilescopy.milesXMLGetEarlyfinishhour(ntask), 0)
            xmlEarlyFinishMinute(ntask0) = SmartStringToInt(objmilescopy.milesXMLGetEarlyfinishminute(ntask), 0)
            curr = objmilescopy.milesxmlgetEarlyStart(ntask)
            If SmarterIsDate(curr) Then xmlEarlyStartDate(ntask0) = CDate(curr)
            xmlEarlyStartHour(ntask0) = SmartStringToInt(objmilescopy.milesXMLGetEarlyStarthour(ntask), 0)
            xmlEarlyStartMinute(ntask0) = SmartStringToInt(objmilescopy.milesXMLGetEarlyStartminute(ntask), 0)
            curr = objmilescopy.milesxmlgetfinish(ntask)
            If SmarterIsDate(curr) Then xmlFinishDate(ntask0) = CDate(curr)
            xmlFinishHour(ntask0) = SmartStringToInt(objmilescopy.milesXMLGetfinishhour(ntask), 0)
            xmlFinishMinute(ntask0) = SmartStringToInt(objmilescopy.milesXMLGetfinishminute(ntask), 0)

            xmlFinishVariance(ntask0) = Smartobjecttostringtodouble2(objmilescopy.MilesXMLGetFinishVariance(ntask))
            ' Flags and numbers use the same index, 1 through 20 inclusive, for both the source
            ' call and the array's second dimension. That makes 20 iterations, so both array
            ' dimensions must allow index 20.
            Dim v As Integer = 1
            Do While v <= 20
                ' Flag values are stored exactly as returned, without any conversion, unlike the
                ' numbers on the next line.
                xmlFlag(ntask0, v) = objmilescopy.milesxmlgetflag(ntask, v)
                xmlNumber(ntask0, v) = Smartobjecttostringtodouble2(objmilescopy.milesxmlgetnumber(ntask, v))
                v = v + 1
            Loop
            ' The critical, milestone and summary values are assigned without conversion, so they
            ' rely on the array's element type to coerce them.
            xmlISCritical(ntask0) = objmilescopy.milesxmliscritical(ntask)
            xmlISMilestone(ntask0) = objmilescopy.milesxmlismilestone(ntask)
            xmlISsummary(ntask0) = objmilescopy.milesxmlissummary(ntask)
            curr = objmilescopy.milesxmlgetLatefinish(ntask)
            If SmarterIsDate(curr) Then xmlLateFinishDate(ntask0) = CDate(curr)
            xmlLateFinishHour(ntask0) = SmartStringToInt(objmilescopy.milesXMLGetLatefinishhour(ntask), 0)
            xmlLateFinishMinute(ntask0) = SmartStringToInt(objmilescopy.milesXMLGetLatefinishminute(ntask), 0)
            curr = objmilescopy.milesxmlgetLateStart(ntask)
            If SmarterIsDate(curr) Then xmlLateStartDate(ntask0) = CDate(curr)
            xmlLateStartHour(ntask0) = SmartStringToInt(objmilescopy.milesXMLGetLateStarthour(ntask), 0)
            xmlLateStartMinute(ntask0) = SmartStringToInt(objmilescopy.milesXMLGetLateStartminute(ntask), 0)
            ' Outline level defaults to 1 rather than 0 when the value can't be parsed.
            xmlOutlineLevel(ntask0) = SmartStringToInt(objmilescopy.milesxmlgetoutlinelevel(ntask), 1)
            curr = objmilescopy.milesxmlgetstart(ntask)
            If SmarterIsDate(curr) Then xmlStartDate(ntask0) = CDate(curr)

            xmlstarthour(ntask0) = SmartStringToInt(objmilescopy.milesXMLGetstarthour(ntask), 0)
            xmlstartminute(ntask0) = SmartStringToInt(objmilescopy.milesXMLGetstartminute(ntask), 0)
            xmlTaskName(ntask0) = objmilescopy.milesxmlgetname(ntask)
            ' Predecessor link ID and type are stored as single values for each task, exactly as
            ' the source object returns them.
            xmlPredecessorUniqueID(ntask0) = objmilescopy.MilesXMLGetPredecessorLinkUID(ntask)
            xmlPredecessorLinkType(ntask0) = objmilescopy.MilesXMLGetPredecessorLinkType(ntask)
            xmlPercentComplete(ntask0) = Smartobjecttostringtodouble2(objmilescopy.milesXMLGetPercentComplete(ntask))
            xmlPercentWorkComplete(ntask0) = Smartobjecttostringtodouble2(objmilescopy.milesXMLGetPercentWorkComplete(ntask))

            xmlResourceInitials(ntask0) = objmilescopy.MilesXMLGetResourceInitials(ntask)
            xmlResourceNames(ntask0) = objmilescopy.MilesXMLGetResourceNames(ntask)
            ' The loop variable v is reused here for text fields 1 through 30, so xmlText's second
            ' dimension must reach 30.
            For v = 1 To 30
                xmlText(ntask0, v) = objmilescopy.milesxmlgettext(ntask, v)
            Next v
            xmlUniqueID(ntask0) = objmilescopy.milesxmlgetuid(ntask)

            ' Work and work variance go through the same duration conversion as the durations
            ' above, so they come out in the same units.
            xmlWork(ntask0) = GetXMLdurationfield(Smartobjecttostringtodouble2(objmilescopy.milesxmlgetwork(ntask)))
            xmlWBS(ntask0) = objmilescopy.milesxmlgetwbs(ntask)

            xmlWorkVariance(ntask0) = GetXMLdurationfield(Smartobjecttostringtodouble2(objmilescopy.MilesXMLGetWorkVariance(ntask)))
        Catch ex As Exception
            ' After an E2 failure, every field following the failing call keeps the value it had
            ' before this call.
            Logerrormessage("E2", "xmlgetfields")
        End Try
        ' Only the local reference is released here; objmilestones itself still holds the object.
        objmilescopy = Nothing
    End Sub

End Module
