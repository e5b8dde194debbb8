' Configures the chart toolbox's numbered symbol and connector slots from the current symbology
' choice, an index into a set of parallel module-level arrays of shapes, vertical levels, colors
' and patterns. It first applies settings that do not depend on the choice: the vertical connector
' style, the summary slot mapping and fill-to-status. It then clamps the index and copies each
' array entry into its slot through the settoolbox helper calls. A color of -1, and in most blocks
' a pattern of 0, means the slot keeps its current value. Call order matters, because later calls
' override earlier ones and one array entry is overwritten along the way.
Option Strict Off
Option Explicit On

Partial Module pcwizfns


    ''' <summary>
    ''' Returns at once when bIsFileXML is True or WhichMain is "customtemplate". Otherwise any
    ''' exception is logged and the remaining slots are skipped. Slots already set before the
    ''' failure keep their new values, since nothing here rolls them back.
    ''' </summary>
    Public Sub setuptoolbox()

        ' fnname is set before the guard checks, so it names this routine even when one of the
        ' early exits below is taken.
        fnname = "setuptoolbox"
        logthis("1", "setuptoolbox")
        Dim cctemp As Integer
        Try
            ' Both guards come after the logthis call, so the call is logged even when setup is
            ' skipped.
            If bIsFileXML = True Then
                Exit Sub
            End If
            If WhichMain = "customtemplate" Then
                Exit Sub
            End If

            'set the vertical connector always the same
            objmilestonestemp.SetToolboxVerticalConnectorProperty(1, "Type", 1)
            ' Vertical connector 1 gets the same black, rounded-corner settings whatever symbology
            ' is chosen. These calls go straight to objmilestonestemp instead of through the
            ' settoolbox helpers used below.
            objmilestonestemp.SetToolboxVerticalConnectorProperty(1, "color", RGB(0, 0, 0))
            objmilestonestemp.SetToolboxVerticalConnectorProperty(1, "Roundedcorners", "on")
            ' The arguments match the slots styled further down: baseline summary symbols 11 and
            ' 12 with connector 6. The summary call after the clamp uses symbols 1 and 2 with
            ' connector 1 the same way. The baseline mapping is only made when isBaselineOn is 1.
            If isBaselineOn = 1 Then
                'the following changes all the summary symbols in the samples to be the same
                objmilestonestemp.setbaselinesummarysymbols(11, 6, 12)
            End If

            ' Every array lookup below is indexed by this value, so the clamp must come first. A
            ' choice of 0, or of maxsymbologychoices + 1, becomes 1. The corrected value is
            ' written back to pcwizmain, so it stays corrected after this call.
            If pcwizmain.WhichSymbologyToolbox < 1 Or pcwizmain.WhichSymbologyToolbox > maxsymbologychoices Then
                pcwizmain.WhichSymbologyToolbox = 1
            End If
            objmilestonestemp.setsummarysymbols(1, 1, 2)

            ' Both branches make an explicit call, so an earlier "on" setting is switched back off
            ' when isDateSensitive is anything other than 1.
            If isDateSensitive = 1 Then
                'set fill of milestones and milestones to status
                objmilestonestemp.setconnectorfilltostatus("on")
                objmilestonestemp.setsymbolfilltostatus("on")
            Else
                'set fill of milestones and milestones to status
                objmilestonestemp.setconnectorfilltostatus("off")
                objmilestonestemp.setsymbolfilltostatus("off")
            End If


            cctemp = RGB(255, 255, 255)
            'set summary start shape
            Call settoolboxsymbolproperty(1, "type", SummaryStartShape(pcwizmain.WhichSymbologyToolbox))

            'set summary finish shape
            Call settoolboxsymbolproperty(2, "type", Summaryfinishshape(pcwizmain.WhichSymbologyToolbox))

            'set summary vertical level
            Call settoolboxsymbolproperty(1, "verticallevel", summaryLevel(pcwizmain.WhichSymbologyToolbox))
            ' Start and finish summary symbols (1 and 2) share one vertical level, so they line up
            ' on the same row.
            Call settoolboxsymbolproperty(2, "verticallevel", summaryLevel(pcwizmain.WhichSymbologyToolbox))

            'set summary connector line color
            If SummaryConnectorlinecolor(pcwizmain.WhichSymbologyToolbox) > -1 Then
                ' A color entry of -1 skips the call, so the toolbox keeps its current color. A
                ' value of 0 (black, RGB(0,0,0)) is a real color and is applied.
                Call settoolboxHorizontalConnectorColor(1, "outlinecolor", SummaryConnectorlinecolor(pcwizmain.WhichSymbologyToolbox))
            End If

            'set summary connector fill color
            If SummaryConnectorFillColor(pcwizmain.WhichSymbologyToolbox) > -1 Then
                Call settoolboxHorizontalConnectorColor(1, "fillcolor", SummaryConnectorFillColor(pcwizmain.WhichSymbologyToolbox))
                ' This overwrites the shared normal fill entry with the summary fill. The normal
                ' connector (2) and the gate on red connector 8 further down therefore use the
                ' summary fill. The changed array entry stays in effect for any later reader.
                NormalConnectorFillColor(pcwizmain.WhichSymbologyToolbox) = SummaryConnectorFillColor(pcwizmain.WhichSymbologyToolbox)
            End If

            'Summary Symbol Line Color
            If SummarySymbolLineColor(pcwizmain.WhichSymbologyToolbox) > -1 Then
                Call settoolboxsymbolcolor(1, "outlinecolor", SummarySymbolLineColor(pcwizmain.WhichSymbologyToolbox))
                Call settoolboxsymbolcolor(2, "outlinecolor", SummarySymbolLineColor(pcwizmain.WhichSymbologyToolbox))
            End If

            'Summary Symbol Fill Color
            If SummarySymbolFillColor(pcwizmain.WhichSymbologyToolbox) > -1 Then
                Call settoolboxsymbolcolor(1, "fillcolor", SummarySymbolFillColor(pcwizmain.WhichSymbologyToolbox))
                Call settoolboxsymbolcolor(2, "fillcolor", SummarySymbolFillColor(pcwizmain.WhichSymbologyToolbox))
            End If


            'set summary connector shape
            Call settoolboxHorizontalConnectorProperty(1, "type", SummaryConnectorShape(pcwizmain.WhichSymbologyToolbox))
            ' Pattern entries of 0 or less are skipped here and in the normal and baseline blocks.
            ' The connector keeps whatever pattern it already has.
            If SummaryConnectorFillPattern(pcwizmain.WhichSymbologyToolbox) > 0 Then
                Call settoolboxHorizontalConnectorProperty(1, "FillPattern", SummaryConnectorFillPattern(pcwizmain.WhichSymbologyToolbox))
            End If
            If SummaryConnectorLinePattern(pcwizmain.WhichSymbologyToolbox) > 0 Then
                Call settoolboxHorizontalConnectorProperty(1, "linePattern", SummaryConnectorLinePattern(pcwizmain.WhichSymbologyToolbox))
            End If

            'Normal start shape
            Call settoolboxsymbolproperty(3, "type", NormalStartShape(pcwizmain.WhichSymbologyToolbox))
            ' Normal symbol colors are applied without the -1 check used for the summary colors,
            ' so whatever the arrays hold is passed through.
            Call settoolboxsymbolcolor(3, "fillcolor", NormalSymbolFillColor(pcwizmain.WhichSymbologyToolbox))
            Call settoolboxsymbolcolor(3, "outlinecolor", NormalSymbolLineColor(pcwizmain.WhichSymbologyToolbox))
            Call settoolboxsymbolcolor(4, "fillcolor", NormalSymbolFillColor(pcwizmain.WhichSymbologyToolbox))
            Call settoolboxsymbolcolor(4, "outlinecolor", NormalSymbolLineColor(pcwizmain.WhichSymbologyToolbox))
            'Normal Finish Shape
            Call settoolboxsymbolproperty(4, "type", NormalFinishShape(pcwizmain.WhichSymbologyToolbox))
            ' Normal start (3) and finish (4) share NormalLevel, the same way summary slots 1 and
            ' 2 share summaryLevel.
            Call settoolboxsymbolproperty(3, "verticallevel", NormalLevel(pcwizmain.WhichSymbologyToolbox))
            Call settoolboxsymbolproperty(4, "verticallevel", NormalLevel(pcwizmain.WhichSymbologyToolbox))

            'set Normal connector shape
            Call settoolboxHorizontalConnectorProperty(2, "type", NormalConnectorShape(pcwizmain.WhichSymbologyToolbox))
            If NormalConnectorFillPattern(pcwizmain.WhichSymbologyToolbox) > 0 Then
                Call settoolboxHorizontalConnectorProperty(2, "FillPattern", NormalConnectorFillPattern(pcwizmain.WhichSymbologyToolbox))
            End If
            If NormalConnectorLinePattern(pcwizmain.WhichSymbologyToolbox) > 0 Then
                Call settoolboxHorizontalConnectorProperty(2, "linePattern", NormalConnectorLinePattern(pcwizmain.WhichSymbologyToolbox))
            End If
            If NormalConnectorFillColor(pcwizmain.WhichSymbologyToolbox) > -1 Then
                Call settoolboxHorizontalConnectorColor(2, "fillcolor", NormalConnectorFillColor(pcwizmain.WhichSymbologyToolbox))
            End If
            If NormalConnectorLineColor(pcwizmain.WhichSymbologyToolbox) > -1 Then
                Call settoolboxHorizontalConnectorColor(2, "outlinecolor", NormalConnectorLineColor(pcwizmain.WhichSymbologyToolbox))
            End If
            ' Slot 15 takes the normal start shape, and slot 16 takes the normal finish shape a
            ' few lines down. The red colors below then replace the table colors for both slots.
            Call settoolboxsymbolproperty(15, "type", NormalStartShape(pcwizmain.WhichSymbologyToolbox))
            If NormalConnectorFillColor(pcwizmain.WhichSymbologyToolbox) > -1 Then
                Call settoolboxHorizontalConnectorColor(2, "fillcolor", NormalConnectorFillColor(pcwizmain.WhichSymbologyToolbox))
            End If
            If NormalConnectorLineColor(pcwizmain.WhichSymbologyToolbox) > -1 Then
                Call settoolboxHorizontalConnectorColor(2, "outlinecolor", NormalConnectorLineColor(pcwizmain.WhichSymbologyToolbox))
            End If

            'set ornaments' fill and outline to red
            Call settoolboxsymbolcolor(15, "fillcolor", RGB(255, 0, 0))
            Call settoolboxsymbolcolor(15, "outlinecolor", RGB(255, 0, 0))
            Call settoolboxsymbolcolor(16, "fillcolor", RGB(255, 0, 0))
            Call settoolboxsymbolcolor(16, "outlinecolor", RGB(255, 0, 0))


            ' Slots 15 and 16 copy the shapes and level of normal slots 3 and 4, so they differ
            ' from them only by the red color.
            Call settoolboxsymbolproperty(16, "type", NormalFinishShape(pcwizmain.WhichSymbologyToolbox))
            Call settoolboxsymbolproperty(15, "verticallevel", NormalLevel(pcwizmain.WhichSymbologyToolbox))
            Call settoolboxsymbolproperty(16, "verticallevel", NormalLevel(pcwizmain.WhichSymbologyToolbox))

            'set Normal connector shape
            Call settoolboxHorizontalConnectorProperty(8, "type", NormalConnectorShape(pcwizmain.WhichSymbologyToolbox))
            ' Connector 8 copies connector 2's shape and patterns, but its colors are fixed to red
            ' below.
            If NormalConnectorFillPattern(pcwizmain.WhichSymbologyToolbox) > 0 Then
                Call settoolboxHorizontalConnectorProperty(8, "FillPattern", NormalConnectorFillPattern(pcwizmain.WhichSymbologyToolbox))
            End If
            If NormalConnectorLinePattern(pcwizmain.WhichSymbologyToolbox) > 0 Then
                Call settoolboxHorizontalConnectorProperty(8, "linePattern", NormalConnectorLinePattern(pcwizmain.WhichSymbologyToolbox))
            End If
            ' The normal color entries only decide whether the red color is applied; their values
            ' are not used. For example, if NormalConnectorFillColor is -1, connector 8 keeps its
            ' current fill.
            If NormalConnectorFillColor(pcwizmain.WhichSymbologyToolbox) > -1 Then
                Call settoolboxHorizontalConnectorColor(8, "fillcolor", RGB(255, 0, 0))
            End If
            If NormalConnectorLineColor(pcwizmain.WhichSymbologyToolbox) > -1 Then
                Call settoolboxHorizontalConnectorColor(8, "outlinecolor", RGB(255, 0, 0))
            End If


            If BaselineConnectorLinePattern(pcwizmain.WhichSymbologyToolbox) > 0 Then
                Call settoolboxHorizontalConnectorProperty(3, "linePattern", BaselineConnectorLinePattern(pcwizmain.WhichSymbologyToolbox))
            End If

            'baseline start shape
            'Baseline Start Symbol Fill Color
            Call settoolboxsymbolcolor(5, "fillcolor", BaselineSymbolFillColor(pcwizmain.WhichSymbologyToolbox))
            ' Baseline symbols 5 and 6 take the fill entry for their outline as well, so each
            ' draws in a single color. The calls run without a -1 check.
            Call settoolboxsymbolcolor(6, "fillcolor", BaselineSymbolFillColor(pcwizmain.WhichSymbologyToolbox))
            Call settoolboxsymbolcolor(5, "outlinecolor", BaselineSymbolFillColor(pcwizmain.WhichSymbologyToolbox))
            Call settoolboxsymbolcolor(6, "outlinecolor", BaselineSymbolFillColor(pcwizmain.WhichSymbologyToolbox))
            'end of baseline start shape
            Call settoolboxsymbolproperty(5, "type", BaselineStartShape(pcwizmain.WhichSymbologyToolbox))
            ' The baseline start and finish shapes come from separate arrays, but the two slots
            ' share one BaselineLevel.
            Call settoolboxsymbolproperty(6, "type", BaselineFinishShape(pcwizmain.WhichSymbologyToolbox))
            Call settoolboxsymbolproperty(5, "verticallevel", BaselineLevel(pcwizmain.WhichSymbologyToolbox))
            Call settoolboxsymbolproperty(6, "verticallevel", BaselineLevel(pcwizmain.WhichSymbologyToolbox))

            'set baseline connector shape
            Call settoolboxHorizontalConnectorProperty(3, "type", BaselineConnectorShape(pcwizmain.WhichSymbologyToolbox))
            ' Baseline connector fill pattern follows the same rule: 0 is skipped.
            If BaselineConnectorFillPattern(pcwizmain.WhichSymbologyToolbox) > 0 Then
                Call settoolboxHorizontalConnectorProperty(3, "FillPattern", BaselineConnectorFillPattern(pcwizmain.WhichSymbologyToolbox))
            End If
            If BaselineConnectorFillColor(pcwizmain.WhichSymbologyToolbox) > -1 Then
                Call settoolboxHorizontalConnectorColor(3, "fillcolor", BaselineConnectorFillColor(pcwizmain.WhichSymbologyToolbox))
            End If
            If BaselineConnectorLineColor(pcwizmain.WhichSymbologyToolbox) > -1 Then
                Call settoolboxHorizontalConnectorColor(3, "outlinecolor", BaselineConnectorLineColor(pcwizmain.WhichSymbologyToolbox))
            End If

            'set baseline summary start shape
            Call settoolboxsymbolproperty(11, "type", BaselineSummaryStartShape(pcwizmain.WhichSymbologyToolbox))
            Call settoolboxsymbolproperty(12, "type", Baselinesummaryfinishshape(pcwizmain.WhichSymbologyToolbox))
            If baselinesummarysymbollineColor(pcwizmain.WhichSymbologyToolbox) > -1 Then
                Call settoolboxsymbolcolor(11, "outlinecolor", baselinesummarysymbollineColor(pcwizmain.WhichSymbologyToolbox))
                Call settoolboxsymbolcolor(12, "outlinecolor", baselinesummarysymbollineColor(pcwizmain.WhichSymbologyToolbox))
            End If

            ' The baseline summary block tests for > -1, so a pattern of 0 is applied here, unlike
            ' the summary, normal and baseline blocks. For example,
            ' BaselinesummaryConnectorFillPattern = 0 is sent to connector 6.
            If BaselinesummaryConnectorFillPattern(pcwizmain.WhichSymbologyToolbox) > -1 Then
                Call settoolboxHorizontalConnectorProperty(6, "FillPattern", BaselinesummaryConnectorFillPattern(pcwizmain.WhichSymbologyToolbox))
            End If
            If baselinesummaryconnectorlineColor(pcwizmain.WhichSymbologyToolbox) > -1 Then
                Call settoolboxHorizontalConnectorColor(6, "OutlineColor", baselinesummaryconnectorlineColor(pcwizmain.WhichSymbologyToolbox))
            End If
            If baselinesummaryconnectorfillColor(pcwizmain.WhichSymbologyToolbox) > -1 Then
                Call settoolboxHorizontalConnectorColor(6, "fillcolor", baselinesummaryconnectorfillColor(pcwizmain.WhichSymbologyToolbox))
            End If

            If BaselinesummaryConnectorLinePattern(pcwizmain.WhichSymbologyToolbox) > -1 Then
                Call settoolboxHorizontalConnectorProperty(6, "linePattern", BaselinesummaryConnectorLinePattern(pcwizmain.WhichSymbologyToolbox))
            End If
            ' Only connector 6 has its type guarded. Connectors 1, 2, 3, 7 and 8 get their type
            ' set unconditionally.
            If BaselinesummaryConnectorShape(pcwizmain.WhichSymbologyToolbox) > -1 Then
                Call settoolboxHorizontalConnectorProperty(6, "type", BaselinesummaryConnectorShape(pcwizmain.WhichSymbologyToolbox))
            End If


            'milestone Normal shape
            Call settoolboxsymbolproperty(7, "type", NormalmilestoneShape(pcwizmain.WhichSymbologyToolbox))
            'milestone baseline shape 
            Call settoolboxsymbolproperty(8, "type", BaselinemilestoneShape(pcwizmain.WhichSymbologyToolbox))
            'end of baseline milestone shape


            Call settoolboxsymbolproperty(13, "type", NormalStartShape(pcwizmain.WhichSymbologyToolbox))
            ' Slots 13 and 14 repeat the normal shapes and level. Their matching connector 7 gets
            ' only its shape in this routine, with no colors or patterns.
            Call settoolboxsymbolproperty(14, "type", NormalFinishShape(pcwizmain.WhichSymbologyToolbox))
            Call settoolboxsymbolproperty(13, "verticallevel", NormalLevel(pcwizmain.WhichSymbologyToolbox))
            Call settoolboxsymbolproperty(14, "verticallevel", NormalLevel(pcwizmain.WhichSymbologyToolbox))

            'set Normal connector shape
            Call settoolboxHorizontalConnectorProperty(7, "type", NormalConnectorShape(pcwizmain.WhichSymbologyToolbox))

            ' For choices 3, 15, 27, 39 and 51, baseline symbols 5 and 6 are forced to a white
            ' fill and a black outline. These blocks must stay after the baseline color calls
            ' above, or the table colors would win. With choice 15 the override applies whatever
            ' BaselineSymbolFillColor(15) holds; with choice 16 the table color is kept.
            If pcwizmain.WhichSymbologyToolbox = 3 Then
                Call settoolboxsymbolcolor(5, "fillcolor", RGB(255, 255, 255))
                Call settoolboxsymbolcolor(6, "fillcolor", RGB(255, 255, 255))
                Call settoolboxsymbolcolor(5, "outlinecolor", RGB(0, 0, 0))
                Call settoolboxsymbolcolor(6, "outlinecolor", RGB(0, 0, 0))
            End If
            If pcwizmain.WhichSymbologyToolbox = 15 Then
                Call settoolboxsymbolcolor(5, "fillcolor", RGB(255, 255, 255))
                Call settoolboxsymbolcolor(6, "fillcolor", RGB(255, 255, 255))
                Call settoolboxsymbolcolor(5, "outlinecolor", RGB(0, 0, 0))
                Call settoolboxsymbolcolor(6, "outlinecolor", RGB(0, 0, 0))
            End If
            If pcwizmain.WhichSymbologyToolbox = 27 Then
                Call settoolboxsymbolcolor(5, "fillcolor", RGB(255, 255, 255))
                Call settoolboxsymbolcolor(6, "fillcolor", RGB(255, 255, 255))
                Call settoolboxsymbolcolor(5, "outlinecolor", RGB(0, 0, 0))
                Call settoolboxsymbolcolor(6, "outlinecolor", RGB(0, 0, 0))
            End If
            If pcwizmain.WhichSymbologyToolbox = 39 Then
                Call settoolboxsymbolcolor(5, "fillcolor", RGB(255, 255, 255))
                Call settoolboxsymbolcolor(6, "fillcolor", RGB(255, 255, 255))
                Call settoolboxsymbolcolor(5, "outlinecolor", RGB(0, 0, 0))
                Call settoolboxsymbolcolor(6, "outlinecolor", RGB(0, 0, 0))
            End If
            If pcwizmain.WhichSymbologyToolbox = 51 Then
                Call settoolboxsymbolcolor(5, "fillcolor", RGB(255, 255, 255))
                Call settoolboxsymbolcolor(6, "fillcolor", RGB(255, 255, 255))
                Call settoolboxsymbolcolor(5, "outlinecolor", RGB(0, 0, 0))
                Call settoolboxsymbolcolor(6, "outlinecolor", RGB(0, 0, 0))
            End If


        Catch excpt As Exception
            ' Every failure is reported under the same code, E1, together with this routine's
            ' name. The exception itself is swallowed, and the caller continues as if setup had
            ' finished.
            logerrormessage("E1", "setuptoolbox")
        End Try

    End Sub
End Module
