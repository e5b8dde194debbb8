' Looks up one named field for one task row and returns it as text, acting as a single entry point
' over many per-field helpers. The field name is normalised and lowercased, and a Select Case
' picks the helper to call. Most cases pass the row straight through; a few compute a value from
' two helpers (cost variance, remaining duration, SPI), and duration and work get a unit suffix.
' Any exception is logged and the result stays empty. Option Strict Off lets helper results of any
' type, and Double arithmetic results, be implicitly converted to the String return value.
Option Strict Off
Imports System.IO.Stream
Imports System.Xml
Partial Module MPCXml


    ''' <summary>
    ''' whichrow is passed unchanged to whichever helper the field name selects. whichvaluestr is
    ''' matched against the case labels after normalisation. The result is "" when the name matches
    ''' no label or when anything throws.
    ''' </summary>
    Public Function GetTaskValuexml(ByVal whichrow As Integer, ByVal whichvaluestr As String) As String
        Dim whichrownum As Integer
        whichrownum = whichrow
        ' The field name goes through FixedUpText before the lowercasing below, so matching is
        ' done on the adjusted text rather than on the raw argument.
        whichvaluestr = FixedUpText(whichvaluestr)
        ' Sets the fallback. Each case assigns the return value only after its expression has been
        ' fully evaluated, so a failure inside a helper leaves this "" in place.
        GetTaskValuexml = ""
        Try
            ' Every case label is lowercase, so lowercasing makes the match case-insensitive. For
            ' example, "ActualCost" and "ACTUALCOST" both reach xmlActualCost.
            whichvaluestr = LCase(whichvaluestr)
            Select Case whichvaluestr
                Case "acwp"
                    GetTaskValuexml = xmlACWP(whichrownum)
                Case "actualduration"
                    GetTaskValuexml = xmlActualDuration(whichrownum)
                Case "actualcost"
                    GetTaskValuexml = xmlActualCost(whichrownum)
                Case "actualfinish"
                    GetTaskValuexml = xmlActualFinishDate(whichrownum)
                Case "actualstart"
                    GetTaskValuexml = xmlActualStartDate(whichrownum)
                Case "baselinecost"
                    GetTaskValuexml = xmlBaselineCost(whichrownum)
                Case "baselinestart"
                    GetTaskValuexml = xmlBaselineStartDate(whichrownum)
                Case "baselinestarthour"
                    GetTaskValuexml = xmlBaselineStartHour(whichrownum)
                Case "baselinestartminute"
                    GetTaskValuexml = xmlBaselineStartMinute(whichrownum)
                Case "baselinefinish"
                    GetTaskValuexml = xmlBaselineFinishDate(whichrownum)
                Case "baselinefinishhour"
                    GetTaskValuexml = xmlBaselineFinishHour(whichrownum)
                Case "baselinefinishminute"
                    GetTaskValuexml = xmlBaselineFinishMinute(whichrownum)
                Case "baselinework"
                    GetTaskValuexml = xmlBaselineWork(whichrownum)
                Case "bcwp"
                    GetTaskValuexml = xmlBCWP(whichrownum)
                Case "bcws"
                    GetTaskValuexml = xmlBCWS(whichrownum)
                Case "cost"
                    GetTaskValuexml = xmlCost(whichrownum)
                Case "cv"
                    GetTaskValuexml = xmlCV(whichrownum)
                Case "costvariance"
                    ' Derived rather than read. Both helper results are converted with CDbl and
                    ' subtracted. For example, a cost of 1200 and a baseline cost of 1000 give
                    ' 200, which is returned as "200". An empty or non-numeric helper result makes
                    ' CDbl throw, so the Catch runs and "" is returned.
                    GetTaskValuexml = CDbl(xmlCost(whichrownum)) - CDbl(xmlBaselineCost(whichrownum))
                Case "duration"
                    ' Adds a day suffix to whatever xmlDuration returns. For example, 5 becomes "5
                    ' d". Callers that need a number must strip this suffix. The remainingduration
                    ' case below returns no suffix.
                    GetTaskValuexml = xmlDuration(whichrownum) & " d"
                Case "earlyfinish"
                    GetTaskValuexml = xmlEarlyFinishDate(whichrownum)
                Case "earlystart"
                    GetTaskValuexml = xmlEarlyStartDate(whichrownum)
                Case "finish"
                    GetTaskValuexml = xmlFinishDate(whichrownum)
                Case "finishhour"
                    GetTaskValuexml = xmlFinishHour(whichrownum)
                Case "finishminute"
                    GetTaskValuexml = xmlFinishMinute(whichrownum)
                Case "finishvariance"
                    GetTaskValuexml = xmlFinishVariance(whichrownum)
                Case "flag1"
                    ' Each flag label passes its own index, 1 through 20, to xmlFlag. A name such
                    ' as "flag21" matches no case and yields "".
                    GetTaskValuexml = xmlFlag(whichrownum, 1)
                Case "flag2"
                    GetTaskValuexml = xmlFlag(whichrownum, 2)
                Case "flag3"
                    GetTaskValuexml = xmlFlag(whichrownum, 3)
                Case "flag4"
                    GetTaskValuexml = xmlFlag(whichrownum, 4)
                Case "flag5"
                    GetTaskValuexml = xmlFlag(whichrownum, 5)
                Case "flag6"
                    GetTaskValuexml = xmlFlag(whichrownum, 6)
                Case "flag7"
                    GetTaskValuexml = xmlFlag(whichrownum, 7)
                Case "flag8"
                    GetTaskValuexml = xmlFlag(whichrownum, 8)
                Case "flag9"
                    GetTaskValuexml = xmlFlag(whichrownum, 9)
                Case "flag10"
                    GetTaskValuexml = xmlFlag(whichrownum, 10)
                Case "flag11"
                    GetTaskValuexml = xmlFlag(whichrownum, 11)
                Case "flag12"
                    GetTaskValuexml = xmlFlag(whichrownum, 12)
                Case "flag13"
                    GetTaskValuexml = xmlFlag(whichrownum, 13)
                Case "flag14"
                    GetTaskValuexml = xmlFlag(whichrownum, 14)
                Case "flag15"
                    GetTaskValuexml = xmlFlag(whichrownum, 15)
                Case "flag16"
                    GetTaskValuexml = xmlFlag(whichrownum, 16)
                Case "flag17"
                    GetTaskValuexml = xmlFlag(whichrownum, 17)
                Case "flag18"
                    GetTaskValuexml = xmlFlag(whichrownum, 18)
                Case "flag19"
                    GetTaskValuexml = xmlFlag(whichrownum, 19)
                Case "flag20"
                    GetTaskValuexml = xmlFlag(whichrownum, 20)
                ' Each of these three boolean-style fields accepts both the "is" form and the
                ' short form as aliases, so "critical" and "iscritical" give the same result.
                Case "iscritical", "critical"
                    GetTaskValuexml = xmlISCritical(whichrownum)
                Case "issummary", "summary"
                    GetTaskValuexml = xmlISsummary(whichrownum)
                Case "ismilestone", "milestone"
                    GetTaskValuexml = xmlISMilestone(whichrownum)
                Case "latefinish"
                    GetTaskValuexml = xmlLateFinishDate(whichrownum)
                Case "latestart"
                    GetTaskValuexml = xmlLateStartDate(whichrownum)
                Case "name"
                    GetTaskValuexml = xmlTaskName(whichrownum)
                Case "number1"
                    ' Like the flags, number1 through number20 pass their index to xmlNumber. Any
                    ' index above 20 falls through to "".
                    GetTaskValuexml = xmlNumber(whichrownum, 1)
                Case "number2"
                    GetTaskValuexml = xmlNumber(whichrownum, 2)
                Case "number3"
                    GetTaskValuexml = xmlNumber(whichrownum, 3)
                Case "number4"
                    GetTaskValuexml = xmlNumber(whichrownum, 4)
                Case "number5"
                    GetTaskValuexml = xmlNumber(whichrownum, 5)
                Case "number6"
                    GetTaskValuexml = xmlNumber(whichrownum, 6)
                Case "number7"
                    GetTaskValuexml = xmlNumber(whichrownum, 7)
                Case "number8"
                    GetTaskValuexml = xmlNumber(whichrownum, 8)
                Case "number9"
                    GetTaskValuexml = xmlNumber(whichrownum, 9)
                Case "number10"
                    GetTaskValuexml = xmlNumber(whichrownum, 10)
                Case "number11"
                    GetTaskValuexml = xmlNumber(whichrownum, 11)
                Case "number12"
                    GetTaskValuexml = xmlNumber(whichrownum, 12)
                Case "number13"
                    GetTaskValuexml = xmlNumber(whichrownum, 13)
                Case "number14"
                    GetTaskValuexml = xmlNumber(whichrownum, 14)
                Case "number15"
                    GetTaskValuexml = xmlNumber(whichrownum, 15)
                Case "number16"
                    GetTaskValuexml = xmlNumber(whichrownum, 16)
                Case "number17"
                    GetTaskValuexml = xmlNumber(whichrownum, 17)
                Case "number18"
                    GetTaskValuexml = xmlNumber(whichrownum, 18)
                Case "number19"
                    GetTaskValuexml = xmlNumber(whichrownum, 19)
                Case "number20"
                    GetTaskValuexml = xmlNumber(whichrownum, 20)
                Case "outlinelevel"
                    GetTaskValuexml = xmlOutlineLevel(whichrownum)
                ' "%complete" is accepted as an alias because lowercasing leaves the percent sign
                ' in the name unchanged.
                Case "percentcomplete", "%complete"
                    GetTaskValuexml = xmlPercentComplete(whichrownum)
                Case "percentworkcomplete"
                    GetTaskValuexml = xmlPercentWorkComplete(whichrownum)
                Case "predecessorlinkuid"
                    GetTaskValuexml = xmlPredecessorUniqueID(whichrownum)
                Case "predecessorlinktype"
                    GetTaskValuexml = xmlPredecessorLinkType(whichrownum)
                Case "remainingduration"
                    ' Both helper results are implicitly converted to Double when assigned. A
                    ' result that cannot be converted throws and ends in the Catch with "".
                    Dim ActualDurationvalue, Durationvalue As Double
                    ActualDurationvalue = xmlActualDuration(whichrownum)
                    Durationvalue = xmlDuration(whichrownum)
                    ' Remaining duration is duration minus actual duration. For example, 10 and 4
                    ' give 6, which is returned without the " d" suffix that the duration case
                    ' adds.
                    GetTaskValuexml = Durationvalue - ActualDurationvalue
                Case "resourceinitials"
                    GetTaskValuexml = xmlResourceInitials(whichrownum)
                Case "resourcenames"
                    GetTaskValuexml = xmlResourceNames(whichrownum)
                Case "spi"
                    ' The schedule performance index is computed here rather than read from a
                    ' helper.
                    Dim BCWSvalue, BCWPvalue, SPIvalue As Double
                    BCWSvalue = xmlBCWS(whichrownum)
                    BCWPvalue = xmlBCWP(whichrownum)
                    ' This is Double division, so a BCWS of 0 does not throw. A BCWP of 50 over a
                    ' BCWS of 0 gives Infinity, and 0 over 0 gives NaN, and either one is returned
                    ' as text. A normal case is 80 / 100, which gives 0.8.
                    SPIvalue = BCWPvalue / BCWSvalue
                    GetTaskValuexml = SPIvalue
                Case "start"
                    GetTaskValuexml = xmlStartDate(whichrownum)
                Case "starthour"
                    GetTaskValuexml = xmlstarthour(whichrownum)
                Case "startminute"
                    GetTaskValuexml = xmlstartminute(whichrownum)
                Case "status"
                    ' Status is the one field taken from Getstatusvaluexml rather than from an
                    ' xml-prefixed helper.
                    GetTaskValuexml = Getstatusvaluexml(whichrownum)
                Case "sv"
                    GetTaskValuexml = xmlSV(whichrownum)
                Case "text1"
                    ' text1 through text30 pass their index to xmlText. This range is wider than
                    ' the 20 used for flags and numbers, so "text25" resolves but "number25" does
                    ' not.
                    GetTaskValuexml = xmlText(whichrownum, 1)
                Case "text2"
                    GetTaskValuexml = xmlText(whichrownum, 2)
                Case "text3"
                    GetTaskValuexml = xmlText(whichrownum, 3)
                Case "text4"
                    GetTaskValuexml = xmlText(whichrownum, 4)
                Case "text5"
                    GetTaskValuexml = xmlText(whichrownum, 5)
                Case "text6"
                    GetTaskValuexml = xmlText(whichrownum, 6)
                Case "text7"
                    GetTaskValuexml = xmlText(whichrownum, 7)
                Case "text8"
                    GetTaskValuexml = xmlText(whichrownum, 8)
                Case "text9"
                    GetTaskValuexml = xmlText(whichrownum, 9)
                Case "text10"
                    GetTaskValuexml = xmlText(whichrownum, 10)
                Case "text11"
                    GetTaskValuexml = xmlText(whichrownum, 11)
                Case "text12"
                    GetTaskValuexml = xmlText(whichrownum, 12)
                Case "text13"
                    GetTaskValuexml = xmlText(whichrownum, 13)
                Case "text14"
                    GetTaskValuexml = xmlText(whichrownum, 14)
                Case "text15"
                    GetTaskValuexml = xmlText(whichrownum, 15)
                Case "text16"
                    GetTaskValuexml = xmlText(whichrownum, 16)
                Case "text17"
                    GetTaskValuexml = xmlText(whichrownum, 17)
                Case "text18"
                    GetTaskValuexml = xmlText(whichrownum, 18)
                Case "text19"
                    GetTaskValuexml = xmlText(whichrownum, 19)
                Case "text20"
                    GetTaskValuexml = xmlText(whichrownum, 20)
                Case "text21"
                    GetTaskValuexml = xmlText(whichrownum, 21)
                Case "text22"
                    GetTaskValuexml = xmlText(whichrownum, 22)
                Case "text23"
                    GetTaskValuexml = xmlText(whichrownum, 23)
                Case "text24"
                    GetTaskValuexml = xmlText(whichrownum, 24)
                Case "text25"
                    GetTaskValuexml = xmlText(whichrownum, 25)
                Case "text26"
                    GetTaskValuexml = xmlText(whichrownum, 26)
                Case "text27"
                    GetTaskValuexml = xmlText(whichrownum, 27)
                Case "text28"
                    GetTaskValuexml = xmlText(whichrownum, 28)
                Case "text29"
                    GetTaskValuexml = xmlText(whichrownum, 29)
                Case "text30"
                    GetTaskValuexml = xmlText(whichrownum, 30)
                ' "uid" is a short alias that returns the same value as "uniqueid".
                Case "uniqueid", "uid"
                    GetTaskValuexml = xmlUniqueID(whichrownum)
                Case "wbs"
                    GetTaskValuexml = xmlWBS(whichrownum)
                Case "work"
                    ' Work gets the same " d" suffix as duration. For example, 3 becomes "3 d".
                    GetTaskValuexml = xmlWork(whichrownum) & " d"
                Case "workvariance"
                    GetTaskValuexml = xmlWorkVariance(whichrownum)
            End Select
        Catch ex As Exception
            ' The log receives only the fixed code "E1" and the method name, not the exception or
            ' the field name. The function then returns the "" set before the Try.
            Dim displaystring As String = "E1"
            Logerrormessage(displaystring, "GetTaskValuexml")
        End Try
    End Function


End Module
