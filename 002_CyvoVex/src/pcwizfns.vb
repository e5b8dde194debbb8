' Holds shared formatting settings and helpers for chart symbols. Parallel integer arrays store
' shape, color, level and pattern codes for normal, baseline, summary, baseline-summary and
' milestone items. getformattedsymbolornotetext passes a task and a column key to ColumnValue,
' then to FormatSymbolText. dodebugmessage writes failures to the objmilestones debug log and
' swallows any error raised while logging.
Partial Module pcwizfns
    ''' <summary>
    ''' Each array declared with (100) holds 101 elements, indices 0 through 100, so an index of 101
    ''' or more throws IndexOutOfRangeException.
    ''' </summary>
    Public SummaryStartShape(100) As Integer
    Public SummarystartColor(100) As Integer
    Public summaryLevel(100) As Integer
    Public Summaryfinishshape(100) As Integer
    Public SummaryConnectorShape(100) As Integer
    Public SummaryConnectorFillColor(100) As Integer
    Public SummaryConnectorLinePattern(100) As Integer
    Public SummaryConnectorFillPattern(100) As Integer
    Public SummaryConnectorlinecolor(100) As Integer
    Public SummarySymbolLineColor(100) As Integer
    Public SummarySymbolFillColor(100) As Integer

    Public baselinesummarysymbolfillcolor(100) As Integer
    Public baselinesummarysymbollineColor(100) As Integer
    Public baselinesummaryconnectorfillColor(100) As Integer
    Public baselinesummaryconnectorlineColor(100) As Integer
    Public BaselineConnectorFillColor(100) As Integer
    Public NormalSymbolFillColor(100) As Integer
    Public BaselineSymbolFillColor(100) As Integer
    Public BaselineConnectorLineColor(100) As Integer
    Public NormalSymbolLineColor(100) As Integer
    Public BaselineSymbolLineColor(100) As Integer

    Public NormalStartShape(100) As Integer
    Public NormalstartColor(100) As Integer
    Public NormalLevel(100) As Integer
    Public NormalFinishShape(100) As Integer
    Public NormalConnectorShape(100) As Integer
    Public NormalConnectorFillColor(100) As Integer
    Public NormalConnectorLinePattern(100) As Integer
    Public NormalConnectorFillPattern(100) As Integer
    Public NormalConnectorLineColor(100) As Integer
    Public NormalFinishColor(100) As Integer

    Public BaselineStartShape(100) As Integer
    Public BaselinestartColor(100) As Integer
    Public BaselineLevel(100) As Integer
    Public BaselineFinishShape(100) As Integer
    Public BaselineConnectorShape(100) As Integer
    Public BaselineConnectorLinePattern(100) As Integer
    Public BaselineConnectorFillPattern(100) As Integer
    Public BaselineFinishColor(100) As Integer

    Public BaselineSummaryStartShape(100) As Integer
    Public BaselinesummaryStartColor(100) As Integer
    Public BaselinesummaryLevel(100) As Integer
    Public Baselinesummaryfinishshape(100) As Integer
    Public BaselinesummaryConnectorShape(100) As Integer
    Public BaselinesummaryConnectorLinePattern(100) As Integer
    Public BaselinesummaryConnectorFillPattern(100) As Integer
    Public BaselinesummaryfinishColor(100) As Integer

    Public NormalmilestoneShape(100) As Integer
    Public NormalmilestoneColor(100) As Integer
    Public BaselinemilestoneShape(100) As Integer
    Public BaselinemilestoneColor(100) As Integer

    ''' <summary>
    ''' The same whichvalue key selects the column and then drives the formatting. If either call
    ''' throws, wert is still its initial empty string, so the caller gets "" rather than an
    ''' exception.
    ''' </summary>
    Function getformattedsymbolornotetext(tsk As Object, ByRef whichvalue As String) As String
        Dim wert As String
        wert = ""

        Try
            Dim st As String
            st = ColumnValue(tsk, whichvalue)
            wert = FormatSymbolText(st, whichvalue)
        Catch ex As Exception
            ' The failure is logged with the fixed message "1" and this function's name.
            dodebugmessage("1", "getformattedsymbolornotetext")
        End Try
        getformattedsymbolornotetext = wert
    End Function


    ''' <summary>
    ''' For example, msgstring "1" and fnname "getformattedsymbolornotetext" produce the log text "
    ''' in function: getformattedsymbolornotetext 1".
    ''' </summary>
    Sub dodebugmessage(ByRef msgstring As String, fnname As String)
        Dim debugmessagestring As String
        debugmessagestring = " in function: " & fnname & " " & msgstring

        Try
            objmilestones.AddDebugLogEntry(debugmessagestring)
            ' The legacy Err description is logged only when it is longer than 10 characters,
            ' which skips empty or very short descriptions.
            If Len(Err.Description) > 10 Then objmilestones.AddDebugLogEntry("error string: " & Err.Description)
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' ListOfCodedSets holds indices 0 to 50, and SaveColWidth holds indices 0 to 22.
    ''' </summary>
    Public ListOfCodedSets(50) As String
    Public SaveColWidth(22) As Double
    Public Savelegendheight As Double
    Public SaveTitle2 As String
    Public SaveTitle1 As String
    Public SaveTitle3 As String
    Public CurrentDateShow As Integer
    Public PageNumberShow As Integer
    Public savelinesperpage As Integer
    Public SaveSymbolSize As Double
    Public popcurrentnickname As String
    Public PopulateField As String
    Public PopulateAddIndicators As Integer
    Public WhichSymbologyToolbox As Integer
    Public lastprogressbarvalue As Integer
    Dim x As Integer

    ''' <summary>
    ''' Declares the Win32 Sleep call, which blocks the calling thread for the given number of
    ''' milliseconds.
    ''' </summary>
    Private Declare Sub Sleep Lib "kernel32.dll" (ByVal dwMilliseconds As Integer)


End Module
