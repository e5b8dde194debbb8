' Builds the per-slot drawing style for a symbology toolbox set by writing colour values and
' numeric shape and pattern codes into shared module-level arrays indexed by the toolbox set
' number. setsymbologycolors first resets twelve colour arrays to white fill and black line, then
' overlays one of six palettes. setupsymbologysets assigns shape codes and some line or fill
' patterns for one of fifteen main sets, with no reset beforehand, so values it leaves alone carry
' over from earlier calls. Order matters: its case 5 also writes five colour arrays, which a later
' setsymbologycolors call would overwrite. Both methods log and swallow any exception, so a
' failure can leave a slot partly written.
Option Strict Off
Option Explicit On
Partial Module pcwizfns

    ''' <summary>
    ''' Neither ByRef argument is assigned here, so the caller's variables come back unchanged.
    ''' WhichSymbologyToolboxset must be a valid index into every array touched; if it is not, the
    ''' first assignment throws, nothing is written and the catch logs the error.
    ''' </summary>
    Public Sub setsymbologycolors(ByRef WhichSymbologyToolboxset As Integer, ByRef whichcolorset As Integer)
        ' Records the running method name in the shared fnname before any work, so it is set even
        ' when the first assignment fails.
        fnname = "setsymbologycolors"
        Try
            ' Default pass: these twelve arrays are reset on every call, so a palette only needs
            ' to list what differs. BaselineSymbolFillColor, BaselineSymbolLineColor and
            ' baselinesummarysymbolfillcolor are not reset here and keep whatever a previous call
            ' left unless a case below sets them. RGB packs red + green*256 + blue*65536, so white
            ' is 16777215 and black is 0.
            SummarySymbolFillColor(WhichSymbologyToolboxset) = RGB(255, 255, 255)
            SummarySymbolLineColor(WhichSymbologyToolboxset) = RGB(0, 0, 0)
            SummaryConnectorFillColor(WhichSymbologyToolboxset) = RGB(255, 255, 255)
            SummaryConnectorlinecolor(WhichSymbologyToolboxset) = RGB(0, 0, 0)
            baselinesummaryconnectorfillColor(WhichSymbologyToolboxset) = RGB(255, 255, 255)
            baselinesummaryconnectorlineColor(WhichSymbologyToolboxset) = RGB(0, 0, 0)
            NormalSymbolFillColor(WhichSymbologyToolboxset) = RGB(255, 255, 255)
            NormalSymbolLineColor(WhichSymbologyToolboxset) = RGB(0, 0, 0)
            ' Unlike the other fills, the normal connector default is black, not white.
            NormalConnectorFillColor(WhichSymbologyToolboxset) = RGB(0, 0, 0)
            NormalConnectorLineColor(WhichSymbologyToolboxset) = RGB(0, 0, 0)
            BaselineConnectorFillColor(WhichSymbologyToolboxset) = RGB(255, 255, 255)
            BaselineConnectorLineColor(WhichSymbologyToolboxset) = RGB(0, 0, 0)

            ' Each case overrides only some defaults. A whichcolorset with no matching case, such
            ' as 0 or 7, keeps the plain white-and-black defaults set above.
            Select Case whichcolorset
                ' Grey palette: RGB(192, 192, 192) packs to 192 + 49152 + 12582912 = 12632256.
                ' Summary and normal symbols and the summary connector get grey fills. The
                ' baseline connector fill turns black, and the normal connector keeps its black
                ' fill.
                Case 1
                    SummarySymbolFillColor(WhichSymbologyToolboxset) = RGB(192, 192, 192)
                    SummaryConnectorFillColor(WhichSymbologyToolboxset) = RGB(192, 192, 192)
                    baselinesummaryconnectorfillColor(WhichSymbologyToolboxset) = RGB(255, 255, 255)
                    baselinesummaryconnectorlineColor(WhichSymbologyToolboxset) = RGB(0, 0, 0)
                    ' This makes the baseline connector fill black, replacing the white default
                    ' written above.
                    BaselineConnectorFillColor(WhichSymbologyToolboxset) = RGB(0, 0, 0)
                    NormalSymbolFillColor(WhichSymbologyToolboxset) = RGB(192, 192, 192)
                    NormalConnectorFillColor(WhichSymbologyToolboxset) = RGB(0, 0, 0)

                ' Blue and yellow palette. Summary symbol and connector use RGB(21, 129, 165),
                ' which packs to 21 + 33024 + 10813440 = 10846485, for both fill and line.
                ' Baseline connectors, including the baseline summary connector, use one yellow
                ' for fill and line, and the normal symbol fill is a lighter blue.
                Case 2
                    SummarySymbolFillColor(WhichSymbologyToolboxset) = RGB(21, 129, 165)
                    SummarySymbolLineColor(WhichSymbologyToolboxset) = RGB(21, 129, 165)
                    SummaryConnectorFillColor(WhichSymbologyToolboxset) = RGB(21, 129, 165)
                    SummaryConnectorlinecolor(WhichSymbologyToolboxset) = RGB(21, 129, 165)
                    baselinesummaryconnectorfillColor(WhichSymbologyToolboxset) = RGB(241, 226, 131)
                    baselinesummaryconnectorlineColor(WhichSymbologyToolboxset) = RGB(241, 226, 131)
                    NormalSymbolFillColor(WhichSymbologyToolboxset) = RGB(153, 194, 214)
                    NormalConnectorFillColor(WhichSymbologyToolboxset) = RGB(21, 129, 165)
                    BaselineConnectorFillColor(WhichSymbologyToolboxset) = RGB(241, 226, 131)
                    BaselineConnectorLineColor(WhichSymbologyToolboxset) = RGB(241, 226, 131)

                ' First palette to write BaselineSymbolFillColor, which has no default. For
                ' toolbox set 3 this value is replaced by white after the Select.
                Case 3
                    SummaryConnectorFillColor(WhichSymbologyToolboxset) = RGB(153, 204, 255)
                    SummarySymbolFillColor(WhichSymbologyToolboxset) = RGB(255, 255, 128)
                    ' The normal connector line gets the light blue here while its fill turns dark
                    ' navy, so line and fill differ.
                    NormalConnectorLineColor(WhichSymbologyToolboxset) = RGB(153, 204, 255)
                    NormalConnectorFillColor(WhichSymbologyToolboxset) = RGB(0, 0, 128)
                    baselinesummaryconnectorfillColor(WhichSymbologyToolboxset) = RGB(51, 102, 153)
                    BaselineSymbolFillColor(WhichSymbologyToolboxset) = RGB(153, 194, 214)
                    BaselineConnectorFillColor(WhichSymbologyToolboxset) = RGB(51, 102, 153)
                    NormalSymbolFillColor(WhichSymbologyToolboxset) = RGB(255, 255, 128)

                ' Brown and orange palette. The summary connector fill is set to black, which
                ' matches its default line. This is the only case that writes
                ' baselinesummarysymbolfillcolor.
                Case 4
                    SummaryConnectorFillColor(WhichSymbologyToolboxset) = RGB(0, 0, 0)
                    SummarySymbolFillColor(WhichSymbologyToolboxset) = RGB(158, 54, 2)
                    NormalConnectorFillColor(WhichSymbologyToolboxset) = RGB(158, 54, 2)
                    baselinesummaryconnectorfillColor(WhichSymbologyToolboxset) = RGB(51, 102, 153)
                    ' Black baseline symbol fill; for toolbox set 3 the white override after the
                    ' Select replaces it.
                    BaselineSymbolFillColor(WhichSymbologyToolboxset) = RGB(0, 0, 0)
                    baselinesummarysymbolfillcolor(WhichSymbologyToolboxset) = RGB(253, 198, 164)
                    BaselineConnectorFillColor(WhichSymbologyToolboxset) = RGB(158, 54, 2)
                    NormalSymbolFillColor(WhichSymbologyToolboxset) = RGB(204, 102, 51)

                ' Navy and light blue palette that sets both fill and line for every group.
                ' Summary and normal elements are navy (apart from the light-blue normal symbol
                ' fill), and all baseline elements are light blue, including
                ' BaselineSymbolLineColor, which has no default.
                Case 5
                    SummaryConnectorlinecolor(WhichSymbologyToolboxset) = RGB(0, 0, 128)
                    SummaryConnectorFillColor(WhichSymbologyToolboxset) = RGB(0, 0, 128)
                    baselinesummaryconnectorlineColor(WhichSymbologyToolboxset) = RGB(153, 194, 214)
                    baselinesummaryconnectorfillColor(WhichSymbologyToolboxset) = RGB(153, 194, 214)
                    SummarySymbolFillColor(WhichSymbologyToolboxset) = RGB(0, 0, 128)
                    SummarySymbolLineColor(WhichSymbologyToolboxset) = RGB(0, 0, 128)
                    BaselineSymbolFillColor(WhichSymbologyToolboxset) = RGB(153, 194, 214)
                    BaselineSymbolLineColor(WhichSymbologyToolboxset) = RGB(153, 194, 214)
                    BaselineConnectorFillColor(WhichSymbologyToolboxset) = RGB(153, 194, 214)
                    BaselineConnectorLineColor(WhichSymbologyToolboxset) = RGB(153, 194, 214)
                    NormalSymbolFillColor(WhichSymbologyToolboxset) = RGB(153, 194, 214)
                    NormalSymbolLineColor(WhichSymbologyToolboxset) = RGB(0, 0, 128)
                    NormalConnectorLineColor(WhichSymbologyToolboxset) = RGB(0, 0, 128)
                    NormalConnectorFillColor(WhichSymbologyToolboxset) = RGB(0, 0, 128)

                ' Brown and tan palette. Summary and baseline symbols share one dark brown for
                ' fill and line. Baseline connector fills are tan with dark brown lines, and the
                ' normal symbol fill is a mid brown.
                Case 6
                    SummarySymbolFillColor(WhichSymbologyToolboxset) = RGB(112, 68, 20)
                    SummarySymbolLineColor(WhichSymbologyToolboxset) = RGB(112, 68, 20)
                    SummaryConnectorFillColor(WhichSymbologyToolboxset) = RGB(171, 119, 12)
                    baselinesummaryconnectorfillColor(WhichSymbologyToolboxset) = RGB(250, 237, 192)
                    baselinesummaryconnectorlineColor(WhichSymbologyToolboxset) = RGB(112, 68, 20)
                    BaselineConnectorFillColor(WhichSymbologyToolboxset) = RGB(250, 237, 192)
                    BaselineConnectorLineColor(WhichSymbologyToolboxset) = RGB(112, 68, 20)
                    NormalSymbolFillColor(WhichSymbologyToolboxset) = RGB(171, 119, 12)
                    NormalSymbolLineColor(WhichSymbologyToolboxset) = RGB(112, 68, 20)
                    BaselineSymbolFillColor(WhichSymbologyToolboxset) = RGB(112, 68, 20)
                    BaselineSymbolLineColor(WhichSymbologyToolboxset) = RGB(112, 68, 20)
            End Select
            ' Applied after any palette, so for toolbox set 3 the baseline symbol fill ends white
            ' whatever whichcolorset was, even when the palette set it, as cases 3 to 6 do.
            If WhichSymbologyToolboxset = 3 Then BaselineSymbolFillColor(WhichSymbologyToolboxset) = RGB(255, 255, 255)
        Catch ex As Exception
            ' The exception itself is discarded. Only the code "E1" and the method name are passed
            ' on, and assignments made before the failure remain in place.
            logerrormessage("E1", "setsymbologycolors")
        End Try
    End Sub

    ''' <summary>
    ''' Writes integer shape codes, plus a few line or fill pattern codes, for one slot. Nothing is
    ''' reset first, so any array a case does not assign keeps its earlier value, for example a
    ''' connector line pattern from a previous call. Neither ByRef argument is reassigned.
    ''' </summary>
    Public Sub setupsymbologysets(ByRef WhichSymbologyToolboxset As Integer, ByRef whichmainsymbologyset As Integer)
        ' Set before the Select so the logged context is correct even if indexing fails at once.
        fnname = "setupsymbologysets"
        Try
            ' A whichmainsymbologyset outside 1 to 15 matches no case and leaves every array for
            ' the slot unchanged, without logging anything.
            Select Case whichmainsymbologyset
                ' Each case sets start, finish and connector shapes for the summary, baseline
                ' summary, normal and baseline groups, plus the normal and baseline milestone
                ' shapes. Only some cases also set patterns or colours.
                Case 1
                    SummaryStartShape(WhichSymbologyToolboxset) = 40
                    Summaryfinishshape(WhichSymbologyToolboxset) = 41
                    SummaryConnectorShape(WhichSymbologyToolboxset) = 20
                    BaselineSummaryStartShape(WhichSymbologyToolboxset) = 118
                    Baselinesummaryfinishshape(WhichSymbologyToolboxset) = 118
                    BaselinesummaryConnectorShape(WhichSymbologyToolboxset) = 11
                    NormalStartShape(WhichSymbologyToolboxset) = 48
                    NormalFinishShape(WhichSymbologyToolboxset) = 48
                    NormalConnectorShape(WhichSymbologyToolboxset) = 20
                    NormalmilestoneShape(WhichSymbologyToolboxset) = 48
                    BaselinemilestoneShape(WhichSymbologyToolboxset) = 47
                    BaselineStartShape(WhichSymbologyToolboxset) = 47
                    BaselineFinishShape(WhichSymbologyToolboxset) = 47
                    BaselineConnectorShape(WhichSymbologyToolboxset) = 10

                ' Summary and normal rows share start 2, finish 1 and connector 5, while both
                ' baseline groups use 118 for start and finish.
                Case 2
                    SummaryStartShape(WhichSymbologyToolboxset) = 2
                    Summaryfinishshape(WhichSymbologyToolboxset) = 1
                    SummaryConnectorShape(WhichSymbologyToolboxset) = 5
                    BaselineSummaryStartShape(WhichSymbologyToolboxset) = 118
                    Baselinesummaryfinishshape(WhichSymbologyToolboxset) = 118
                    BaselinesummaryConnectorShape(WhichSymbologyToolboxset) = 10
                    NormalmilestoneShape(WhichSymbologyToolboxset) = 49
                    BaselinemilestoneShape(WhichSymbologyToolboxset) = 50
                    NormalStartShape(WhichSymbologyToolboxset) = 2
                    NormalFinishShape(WhichSymbologyToolboxset) = 1
                    NormalConnectorShape(WhichSymbologyToolboxset) = 5
                    BaselineStartShape(WhichSymbologyToolboxset) = 118
                    BaselineFinishShape(WhichSymbologyToolboxset) = 118
                    BaselineConnectorShape(WhichSymbologyToolboxset) = 11

                ' Beyond shapes, this case sets the baseline connector line pattern to 2 and makes
                ' the baseline start and finish colours white. Those colour arrays are not touched
                ' by setsymbologycolors.
                Case 3
                    SummaryStartShape(WhichSymbologyToolboxset) = 1
                    Summaryfinishshape(WhichSymbologyToolboxset) = 1
                    SummaryConnectorShape(WhichSymbologyToolboxset) = 20
                    BaselinesummaryConnectorShape(WhichSymbologyToolboxset) = 10
                    BaselineSummaryStartShape(WhichSymbologyToolboxset) = 118
                    Baselinesummaryfinishshape(WhichSymbologyToolboxset) = 118
                    NormalmilestoneShape(WhichSymbologyToolboxset) = 49
                    BaselinemilestoneShape(WhichSymbologyToolboxset) = 50
                    NormalStartShape(WhichSymbologyToolboxset) = 1
                    NormalFinishShape(WhichSymbologyToolboxset) = 1
                    NormalConnectorShape(WhichSymbologyToolboxset) = 19
                    BaselineStartShape(WhichSymbologyToolboxset) = 29
                    BaselineFinishShape(WhichSymbologyToolboxset) = 29
                    BaselineConnectorShape(WhichSymbologyToolboxset) = 27
                    ' Any later case that does not assign BaselineConnectorLinePattern leaves this
                    ' 2 in place for the slot.
                    BaselineConnectorLinePattern(WhichSymbologyToolboxset) = 2
                    BaselinestartColor(WhichSymbologyToolboxset) = RGB(255, 255, 255)
                    BaselineFinishColor(WhichSymbologyToolboxset) = RGB(255, 255, 255)

                ' Both baseline connector groups get line pattern 5 here, and the baseline
                ' connector and baseline summary connector share shape 33.
                Case 4
                    SummaryStartShape(WhichSymbologyToolboxset) = 17
                    Summaryfinishshape(WhichSymbologyToolboxset) = 17
                    SummaryConnectorShape(WhichSymbologyToolboxset) = 7
                    BaselineSummaryStartShape(WhichSymbologyToolboxset) = 28
                    Baselinesummaryfinishshape(WhichSymbologyToolboxset) = 28
                    BaselinesummaryConnectorShape(WhichSymbologyToolboxset) = 33
                    BaselinesummaryConnectorLinePattern(WhichSymbologyToolboxset) = 5
                    BaselineConnectorLinePattern(WhichSymbologyToolboxset) = 5
                    NormalmilestoneShape(WhichSymbologyToolboxset) = 29
                    BaselinemilestoneShape(WhichSymbologyToolboxset) = 51
                    NormalStartShape(WhichSymbologyToolboxset) = 47
                    NormalFinishShape(WhichSymbologyToolboxset) = 48
                    NormalConnectorShape(WhichSymbologyToolboxset) = 8
                    BaselineStartShape(WhichSymbologyToolboxset) = 28
                    BaselineFinishShape(WhichSymbologyToolboxset) = 28
                    BaselineConnectorShape(WhichSymbologyToolboxset) = 33

                ' The only case that also writes colours covered by setsymbologycolors:
                ' SummaryConnectorFillColor, NormalConnectorFillColor,
                ' baselinesummaryconnectorfillColor, BaselineConnectorFillColor and
                ' BaselineSymbolFillColor. If setsymbologycolors runs afterwards, its reset or
                ' palette overwrites these values. The start colours are untouched there.
                Case 5
                    SummaryStartShape(WhichSymbologyToolboxset) = 126
                    Summaryfinishshape(WhichSymbologyToolboxset) = 126
                    SummaryConnectorShape(WhichSymbologyToolboxset) = 7
                    ' Start colours are black for summary and normal and white for baseline
                    ' summary. These pair with connector fills of the same colours below.
                    SummarystartColor(WhichSymbologyToolboxset) = RGB(0, 0, 0)
                    SummaryConnectorFillColor(WhichSymbologyToolboxset) = RGB(0, 0, 0)
                    BaselineSummaryStartShape(WhichSymbologyToolboxset) = 125
                    Baselinesummaryfinishshape(WhichSymbologyToolboxset) = 125
                    baselinesummaryconnectorfillColor(WhichSymbologyToolboxset) = RGB(255, 255, 255)
                    BaselinesummaryConnectorShape(WhichSymbologyToolboxset) = 48
                    BaselinesummaryStartColor(WhichSymbologyToolboxset) = RGB(255, 255, 255)
                    NormalmilestoneShape(WhichSymbologyToolboxset) = 126
                    BaselinemilestoneShape(WhichSymbologyToolboxset) = 125
                    NormalstartColor(WhichSymbologyToolboxset) = RGB(0, 0, 0)
                    NormalConnectorFillColor(WhichSymbologyToolboxset) = RGB(0, 0, 0)
                    NormalStartShape(WhichSymbologyToolboxset) = 126
                    NormalFinishShape(WhichSymbologyToolboxset) = 126
                    NormalConnectorShape(WhichSymbologyToolboxset) = 7
                    BaselineStartShape(WhichSymbologyToolboxset) = 125
                    BaselineFinishShape(WhichSymbologyToolboxset) = 125
                    BaselineConnectorShape(WhichSymbologyToolboxset) = 48
                    BaselineConnectorFillColor(WhichSymbologyToolboxset) = RGB(255, 255, 255)
                    BaselineSymbolFillColor(WhichSymbologyToolboxset) = RGB(255, 255, 255)

                ' Summary and normal use start and finish shape 105, baseline groups use 106, and
                ' the summary connector gets fill pattern 5.
                Case 6
                    SummaryStartShape(WhichSymbologyToolboxset) = 105
                    Summaryfinishshape(WhichSymbologyToolboxset) = 105
                    BaselineSummaryStartShape(WhichSymbologyToolboxset) = 106
                    Baselinesummaryfinishshape(WhichSymbologyToolboxset) = 106
                    NormalmilestoneShape(WhichSymbologyToolboxset) = 3
                    BaselinemilestoneShape(WhichSymbologyToolboxset) = 5
                    NormalStartShape(WhichSymbologyToolboxset) = 105
                    NormalFinishShape(WhichSymbologyToolboxset) = 105
                    BaselineStartShape(WhichSymbologyToolboxset) = 106
                    BaselineFinishShape(WhichSymbologyToolboxset) = 106
                    SummaryConnectorShape(WhichSymbologyToolboxset) = 20
                    ' The only assignment of SummaryConnectorFillPattern in this method, so other
                    ' cases leave any earlier value in place.
                    SummaryConnectorFillPattern(WhichSymbologyToolboxset) = 5
                    NormalConnectorShape(WhichSymbologyToolboxset) = 20
                    BaselineConnectorShape(WhichSymbologyToolboxset) = 10
                    BaselinesummaryConnectorShape(WhichSymbologyToolboxset) = 10

                ' Summary start and finish shapes are both 46, and the baseline summary connector
                ' gets line pattern 10.
                Case 7
                    SummaryStartShape(WhichSymbologyToolboxset) = 46
                    Summaryfinishshape(WhichSymbologyToolboxset) = 46
                    BaselineSummaryStartShape(WhichSymbologyToolboxset) = 28
                    Baselinesummaryfinishshape(WhichSymbologyToolboxset) = 28
                    NormalmilestoneShape(WhichSymbologyToolboxset) = 48
                    BaselinemilestoneShape(WhichSymbologyToolboxset) = 47
                    NormalStartShape(WhichSymbologyToolboxset) = 48
                    NormalFinishShape(WhichSymbologyToolboxset) = 48
                    BaselineStartShape(WhichSymbologyToolboxset) = 47
                    BaselineFinishShape(WhichSymbologyToolboxset) = 47
                    SummaryConnectorShape(WhichSymbologyToolboxset) = 20
                    NormalConnectorShape(WhichSymbologyToolboxset) = 8
                    BaselineConnectorShape(WhichSymbologyToolboxset) = 7
                    BaselinesummaryConnectorShape(WhichSymbologyToolboxset) = 9
                    BaselinesummaryConnectorLinePattern(WhichSymbologyToolboxset) = 10

                ' Summary and normal rows share shape 26 with connector 14, baseline rows use 28,
                ' and the baseline connector line pattern becomes 4.
                Case 8
                    SummaryStartShape(WhichSymbologyToolboxset) = 26
                    Summaryfinishshape(WhichSymbologyToolboxset) = 26
                    BaselineSummaryStartShape(WhichSymbologyToolboxset) = 28
                    Baselinesummaryfinishshape(WhichSymbologyToolboxset) = 28
                    NormalmilestoneShape(WhichSymbologyToolboxset) = 12
                    BaselinemilestoneShape(WhichSymbologyToolboxset) = 13
                    NormalStartShape(WhichSymbologyToolboxset) = 26
                    NormalFinishShape(WhichSymbologyToolboxset) = 26
                    BaselineStartShape(WhichSymbologyToolboxset) = 28
                    BaselineFinishShape(WhichSymbologyToolboxset) = 28
                    SummaryConnectorShape(WhichSymbologyToolboxset) = 14
                    NormalConnectorShape(WhichSymbologyToolboxset) = 14
                    BaselineConnectorShape(WhichSymbologyToolboxset) = 9
                    BaselinesummaryConnectorShape(WhichSymbologyToolboxset) = 9
                    BaselineConnectorLinePattern(WhichSymbologyToolboxset) = 4

                ' Keeps the 40/41 summary start and finish pair from case 1 but uses different
                ' milestone and baseline shapes. Both baseline connector groups use 33, and the
                ' baseline connector line pattern is 27.
                Case 9
                    SummaryStartShape(WhichSymbologyToolboxset) = 40
                    Summaryfinishshape(WhichSymbologyToolboxset) = 41
                    BaselineSummaryStartShape(WhichSymbologyToolboxset) = 28
                    Baselinesummaryfinishshape(WhichSymbologyToolboxset) = 28
                    NormalmilestoneShape(WhichSymbologyToolboxset) = 45
                    BaselinemilestoneShape(WhichSymbologyToolboxset) = 46
                    NormalStartShape(WhichSymbologyToolboxset) = 26
                    NormalFinishShape(WhichSymbologyToolboxset) = 26
                    BaselineStartShape(WhichSymbologyToolboxset) = 28
                    BaselineFinishShape(WhichSymbologyToolboxset) = 28
                    SummaryConnectorShape(WhichSymbologyToolboxset) = 20
                    NormalConnectorShape(WhichSymbologyToolboxset) = 13
                    BaselineConnectorShape(WhichSymbologyToolboxset) = 33
                    BaselinesummaryConnectorShape(WhichSymbologyToolboxset) = 33
                    BaselineConnectorLinePattern(WhichSymbologyToolboxset) = 27

                ' The only case that writes BaselinesummaryConnectorFillPattern; other cases leave
                ' any earlier value untouched.
                Case 10
                    SummaryStartShape(WhichSymbologyToolboxset) = 40
                    Summaryfinishshape(WhichSymbologyToolboxset) = 41
                    SummaryConnectorShape(WhichSymbologyToolboxset) = 20
                    NormalStartShape(WhichSymbologyToolboxset) = 28
                    NormalFinishShape(WhichSymbologyToolboxset) = 28
                    NormalConnectorShape(WhichSymbologyToolboxset) = 20
                    BaselineSummaryStartShape(WhichSymbologyToolboxset) = 28
                    Baselinesummaryfinishshape(WhichSymbologyToolboxset) = 28
                    BaselinesummaryConnectorShape(WhichSymbologyToolboxset) = 10
                    BaselinesummaryConnectorFillPattern(WhichSymbologyToolboxset) = 4
                    NormalmilestoneShape(WhichSymbologyToolboxset) = 38
                    BaselinemilestoneShape(WhichSymbologyToolboxset) = 39
                    BaselineStartShape(WhichSymbologyToolboxset) = 28
                    BaselineFinishShape(WhichSymbologyToolboxset) = 28
                    BaselineConnectorLinePattern(WhichSymbologyToolboxset) = 27
                    BaselineConnectorShape(WhichSymbologyToolboxset) = 10

                ' Summary start and finish differ (44 and 43). Normal start and finish share 31,
                ' and both baseline connector groups get shape 9 and line pattern 6.
                Case 11
                    SummaryStartShape(WhichSymbologyToolboxset) = 44
                    Summaryfinishshape(WhichSymbologyToolboxset) = 43
                    SummaryConnectorShape(WhichSymbologyToolboxset) = 5
                    NormalStartShape(WhichSymbologyToolboxset) = 31
                    NormalFinishShape(WhichSymbologyToolboxset) = 31
                    NormalConnectorShape(WhichSymbologyToolboxset) = 5
                    BaselineSummaryStartShape(WhichSymbologyToolboxset) = 118
                    Baselinesummaryfinishshape(WhichSymbologyToolboxset) = 118
                    BaselinesummaryConnectorShape(WhichSymbologyToolboxset) = 9
                    BaselinesummaryConnectorLinePattern(WhichSymbologyToolboxset) = 6
                    NormalmilestoneShape(WhichSymbologyToolboxset) = 29
                    BaselinemilestoneShape(WhichSymbologyToolboxset) = 51
                    BaselineStartShape(WhichSymbologyToolboxset) = 118
                    BaselineFinishShape(WhichSymbologyToolboxset) = 118
                    BaselineConnectorLinePattern(WhichSymbologyToolboxset) = 6
                    BaselineConnectorShape(WhichSymbologyToolboxset) = 9

                ' Normal start and finish use 107 and baseline start and finish use 108. This is
                ' the only case that sets NormalConnectorLinePattern, here to 4.
                Case 12
                    SummaryStartShape(WhichSymbologyToolboxset) = 2
                    Summaryfinishshape(WhichSymbologyToolboxset) = 1
                    SummaryConnectorShape(WhichSymbologyToolboxset) = 20
                    NormalStartShape(WhichSymbologyToolboxset) = 107
                    NormalFinishShape(WhichSymbologyToolboxset) = 107
                    NormalConnectorShape(WhichSymbologyToolboxset) = 1
                    ' Other cases never assign this array, so 4 stays for the slot after a later
                    ' call with another case.
                    NormalConnectorLinePattern(WhichSymbologyToolboxset) = 4
                    BaselineSummaryStartShape(WhichSymbologyToolboxset) = 118
                    Baselinesummaryfinishshape(WhichSymbologyToolboxset) = 118
                    BaselinesummaryConnectorShape(WhichSymbologyToolboxset) = 9
                    BaselinesummaryConnectorLinePattern(WhichSymbologyToolboxset) = 27
                    NormalmilestoneShape(WhichSymbologyToolboxset) = 2
                    BaselinemilestoneShape(WhichSymbologyToolboxset) = 1
                    BaselineStartShape(WhichSymbologyToolboxset) = 108
                    BaselineFinishShape(WhichSymbologyToolboxset) = 108
                    BaselineConnectorLinePattern(WhichSymbologyToolboxset) = 4
                    BaselineConnectorShape(WhichSymbologyToolboxset) = 9

                ' Normal and baseline swap the 47 and 48 pair used in case 1, with normal start
                ' and finish at 47 and baseline at 48.
                Case 13
                    SummaryStartShape(WhichSymbologyToolboxset) = 27
                    Summaryfinishshape(WhichSymbologyToolboxset) = 27
                    SummaryConnectorShape(WhichSymbologyToolboxset) = 8
                    BaselineSummaryStartShape(WhichSymbologyToolboxset) = 28
                    Baselinesummaryfinishshape(WhichSymbologyToolboxset) = 28
                    BaselinesummaryConnectorShape(WhichSymbologyToolboxset) = 37
                    NormalmilestoneShape(WhichSymbologyToolboxset) = 48
                    BaselinemilestoneShape(WhichSymbologyToolboxset) = 47
                    NormalStartShape(WhichSymbologyToolboxset) = 47
                    NormalFinishShape(WhichSymbologyToolboxset) = 47
                    NormalConnectorShape(WhichSymbologyToolboxset) = 10
                    BaselineStartShape(WhichSymbologyToolboxset) = 48
                    BaselineFinishShape(WhichSymbologyToolboxset) = 48
                    BaselineConnectorShape(WhichSymbologyToolboxset) = 20

                ' Cases 14 and 15 assign identical values to the same fourteen arrays, so
                ' selecting either gives the same shapes.
                Case 14
                    SummaryStartShape(WhichSymbologyToolboxset) = 28
                    Summaryfinishshape(WhichSymbologyToolboxset) = 28
                    SummaryConnectorShape(WhichSymbologyToolboxset) = 7
                    BaselinesummaryConnectorShape(WhichSymbologyToolboxset) = 35
                    BaselineSummaryStartShape(WhichSymbologyToolboxset) = 28
                    Baselinesummaryfinishshape(WhichSymbologyToolboxset) = 28
                    NormalmilestoneShape(WhichSymbologyToolboxset) = 5
                    BaselinemilestoneShape(WhichSymbologyToolboxset) = 42
                    NormalStartShape(WhichSymbologyToolboxset) = 28
                    NormalFinishShape(WhichSymbologyToolboxset) = 28
                    NormalConnectorShape(WhichSymbologyToolboxset) = 34
                    BaselineStartShape(WhichSymbologyToolboxset) = 28
                    BaselineFinishShape(WhichSymbologyToolboxset) = 28
                    BaselineConnectorShape(WhichSymbologyToolboxset) = 19

                ' Same assignments as case 14. Neither case sets any pattern, so earlier pattern
                ' values for the slot persist.
                Case 15
                    SummaryStartShape(WhichSymbologyToolboxset) = 28
                    Summaryfinishshape(WhichSymbologyToolboxset) = 28
                    SummaryConnectorShape(WhichSymbologyToolboxset) = 7
                    BaselinesummaryConnectorShape(WhichSymbologyToolboxset) = 35
                    BaselineSummaryStartShape(WhichSymbologyToolboxset) = 28
                    Baselinesummaryfinishshape(WhichSymbologyToolboxset) = 28
                    NormalmilestoneShape(WhichSymbologyToolboxset) = 5
                    BaselinemilestoneShape(WhichSymbologyToolboxset) = 42
                    NormalStartShape(WhichSymbologyToolboxset) = 28
                    NormalFinishShape(WhichSymbologyToolboxset) = 28
                    NormalConnectorShape(WhichSymbologyToolboxset) = 34
                    BaselineStartShape(WhichSymbologyToolboxset) = 28
                    BaselineFinishShape(WhichSymbologyToolboxset) = 28
                    BaselineConnectorShape(WhichSymbologyToolboxset) = 19

            End Select
        Catch ex As Exception
            ' As in setsymbologycolors, only "E1" and the method name are logged. Any shape codes
            ' written before the failure stay in the arrays.
            logerrormessage("E1", "setupsymbologysets")
        End Try
    End Sub


End Module
