' Draws two kinds of schedule onto the shared milestones chart object in MPCcyvovexmain. The first
' places each task's current start and finish beside up to ten saved baselines; the second turns
' each task's percent complete into a bar measured in days from a fixed start date. Both walk the
' project's tasks in order, advance the shared MPCWizMain.currentrow once per written row, and
' write cells and symbols on that row. The baseline routine builds its legend first through
' Setlegendentry, which shares the nLegendEntry counter and the slot-to-symbol rule used when
' baseline symbols are added. Resetcolumns separately restores the default left and right column
' choices.
Option Strict Off
Option Explicit On

Imports Microsoft.Office.Interop

Module MPCPerformanceGraphs
	
    ''' <summary>
    ''' Index of the legend entry last written. Setlegendentry increments it before writing, so the
    ''' caller sets it to the entry just before the first one to be filled.
    ''' </summary>
    Public nLegendEntry As Integer
	
	''' <summary>
	''' Number of rows Putoutpercentagebars expects to fill, counted before drawing so the last
	''' expected row can be marked in the hidden first column.
	''' </summary>
	Dim taskcount As Integer
    
	
	''' <summary>
	''' Row numbering restarts at 0 here, so non-null tasks land on rows 1 upward. The legend is
	''' built first because the slot p given to each enabled baseline, in legend order, also picks
	''' the symbols and bar style drawn for that baseline on every task row.
	''' </summary>
	Public Sub Putoutmultiplebaselines()
		''
		''  this module will put out baselines instead of actual start and finish bars
		''  then the module was created for a customer that wanted to compare different planned schedules
		''
		
		
		MPCWizMain.currentrow = 0
        
		Dim tempstring As String
		Dim cellrange As Microsoft.Office.Interop.MSProject.Task
		
		Dim bbb As String
		Dim tinystring As String
		
		' Slot numbers for each enabled baseline, from 3 upward in order of the enabled ones. A
		' disabled baseline keeps 0, but its drawing block is skipped because that block tests the
		' same flag.
		Dim baselinepercentagerowstart As Integer
		Dim baseline1percentagerowstart As Integer
		Dim baseline2percentagerowstart As Integer
		Dim baseline3percentagerowstart As Integer
		Dim baseline4percentagerowstart As Integer
		Dim baseline5percentagerowstart As Integer
		Dim baseline6percentagerowstart As Integer
		Dim baseline7percentagerowstart As Integer
		Dim baseline8percentagerowstart As Integer
		Dim baseline9percentagerowstart As Integer
		
		Dim t As Integer
		Dim temppercentageindent As Integer
		
		' Slot 2 belongs to the current plan (start symbol 3, bar 2, finish symbol 4, as set on
		' its legend entry), so the first enabled baseline is given slot 3.
		Dim p As Integer = 2
        Dim temptaskoutlinelevel As Integer
		
		
		' The legend is cleared and entry 1 goes to the current plan; the Setlegendentry calls
		' below fill entries 2 onward.
		pcwizfns.ClearLegend()
		nLegendEntry = 1
		
        Dim tempbaselinerow1 As Integer ' baseline start
        Dim tempbaselinerow2 As Integer ' baseline finish

        With MPCcyvovexmain.objmilestones
            .setlegendproperty(nLegendEntry, 3, 2, 4)
            .setlegendtext(nLegendEntry, "Current Plan")
        End With

		' Worked example: with only Baseline and Baseline 2 enabled, Baseline gets slot 3 (symbols
		' 5 and 6, legend entry 2) and Baseline 2 gets slot 4 (symbols 7 and 8, legend entry 3).
		' Slots follow the enabled baselines, not the baseline numbers.
		If MPCWizMain.iMultipleBaseline = 1 Then
			p = p + 1
			baselinepercentagerowstart = p
			Setlegendentry(0, baselinepercentagerowstart)
		End If
		If MPCWizMain.iMultipleBaseline1 = 1 Then
			p = p + 1
			baseline1percentagerowstart = p
			Setlegendentry(1, baseline1percentagerowstart)
		End If
		If MPCWizMain.iMultipleBaseline2 = 1 Then
			p = p + 1
			baseline2percentagerowstart = p
			Setlegendentry(2, baseline2percentagerowstart)
		End If
		If MPCWizMain.iMultipleBaseline3 = 1 Then
			p = p + 1
			baseline3percentagerowstart = p
			Setlegendentry(3, baseline3percentagerowstart)
		End If
		If MPCWizMain.iMultipleBaseline4 = 1 Then
			p = p + 1
			baseline4percentagerowstart = p
			Setlegendentry(4, baseline4percentagerowstart)
		End If
		If MPCWizMain.iMultipleBaseline5 = 1 Then
			p = p + 1
			baseline5percentagerowstart = p
			Setlegendentry(5, baseline5percentagerowstart)
		End If
		If MPCWizMain.iMultipleBaseline6 = 1 Then
			p = p + 1
			baseline6percentagerowstart = p
			Setlegendentry(6, baseline6percentagerowstart)
		End If
		If MPCWizMain.iMultipleBaseline7 = 1 Then
			p = p + 1
			baseline7percentagerowstart = p
			Setlegendentry(7, baseline7percentagerowstart)
		End If
		If MPCWizMain.iMultipleBaseline8 = 1 Then
			p = p + 1
			baseline8percentagerowstart = p
			Setlegendentry(8, baseline8percentagerowstart)
		End If
		If MPCWizMain.iMultipleBaseline9 = 1 Then
			p = p + 1
			baseline9percentagerowstart = p
			Setlegendentry(9, baseline9percentagerowstart)
		End If
		' Set back to 0 once the legend is built; the task loop below does not use it.
		nLegendEntry = 0
        

With MPCcyvovexmain.objmilestones

        ' Null entries in the task collection are skipped without using a row.
        For Each cellrange In MPCWizMain.tasks
            If cellrange Is Nothing Then Continue For
            ' useroutlinelevel only grows here, so it ends at the deepest outline level seen
            ' unless it already held a deeper one. A level that cannot be parsed counts as 1.
            temptaskoutlinelevel = MPCWizFns.SmartStringToInt(CStr(cellrange.OutlineLevel), 1)
            If temptaskoutlinelevel > MPCWizMain.useroutlinelevel Then
                MPCWizMain.useroutlinelevel = temptaskoutlinelevel
            End If

            temppercentageindent = 0
            
            ' tempstring holds the task's value for the refresh field, and every
            ' GetSymbolTagString call below builds its tag from it.
            tempstring = MPCcyvovexaux.GetTaskValue(cellrange, MPCcyvovexmain.projectrefreshvariable)

            MPCWizMain.NTotalTasksImported = MPCWizMain.NTotalTasksImported + 1
            ' NTotalTasksImported is only added to here, once per drawn task.
            MPCWizMain.currentrow = MPCWizMain.currentrow + 1

            MPCcyvovexmain.PutOutColumnValues(cellrange, MPCWizMain.currentrow)


            MPCcyvovexmain.SetFixOutlineLevel(MPCWizMain.currentrow, cellrange.OutlineLevel)

            MPCcyvovexmain.lastoutlinelevel = MPCWizFns.SmartStringToInt(CStr(cellrange.OutlineLevel), 1)

            '' here we need to put each of the baseline items onto the master schedule
            MPCWizMain.TempStartSymText1 = MPCWizFns.GetSymbolNoteorText(MPCWizMain.StartSymbolTextLine1, cellrange)
            ' The six label lines and the two note strings are read from the task using the user's
            ' chosen fields before the current plan's start and finish symbols are added.
            MPCWizMain.TempStartSymtext2 = MPCWizFns.GetSymbolNoteorText(MPCWizMain.StartSymbolTextLine2, cellrange)
            MPCWizMain.TempStartSymtext3 = MPCWizFns.GetSymbolNoteorText(MPCWizMain.StartSymbolTextLine3, cellrange)
            MPCWizMain.TempFinishSymtext1 = MPCWizFns.GetSymbolNoteorText(MPCWizMain.FinishSymbolTextLine1, cellrange)
            MPCWizMain.TempFinishSymtext2 = MPCWizFns.GetSymbolNoteorText(MPCWizMain.FinishSymbolTextLine2, cellrange)
            MPCWizMain.TempFinishSymtext3 = MPCWizFns.GetSymbolNoteorText(MPCWizMain.FinishSymbolTextLine3, cellrange)
            MPCWizMain.StartSymbolNoteString = MPCWizFns.GetSymbolNoteorText(MPCWizMain.StartSymbolNoteField, cellrange)
            MPCWizMain.FinishSymbolNoteString = MPCWizFns.GetSymbolNoteorText(MPCWizMain.FinishSymbolNoteField, cellrange)

            tinystring = MPCWizFns.GetSymbolTagString(tempstring, "start", MPCWizMain.StartSymbolTextLine1, MPCWizMain.StartSymbolTextLine2, MPCWizMain.StartSymbolTextLine3, MPCWizMain.StartSymbolNoteField)
            ' The current plan's start uses symbol 3, bar 2 and the value 2. That value equals the
            ' number of symbols the row holds once this start and its finish are added, the same
            ' pattern the baseline blocks follow with t + 2.
            .AddSymbol(MPCWizMain.currentrow, MPCWizFns.FormatTheDateStringShort(cellrange.Start), 3, 2, 2, 0, 0, 0, 0, 0, MPCWizMain.TempStartSymText1, MPCWizMain.TempStartSymtext2, MPCWizMain.TempStartSymtext3, tinystring)
            tinystring = MPCWizFns.GetSymbolTagString(tempstring, "finish", MPCWizMain.FinishSymbolTextLine1, MPCWizMain.FinishSymbolTextLine2, MPCWizMain.FinishSymbolTextLine3, MPCWizMain.FinishSymbolNoteField)
            .AddSymbol(MPCWizMain.currentrow, MPCWizFns.FormatTheDateStringShort(cellrange.Finish), 4, 0, 0, 0, 0, 0, 0, 0, MPCWizMain.TempFinishSymtext1, MPCWizMain.TempFinishSymtext2, MPCWizMain.TempFinishSymtext3, tinystring)
            ' Notes are placed only when the chosen note field gave text; an empty string adds
            ' nothing.
            If Len(MPCWizMain.FinishSymbolNoteString) > 0 Then
                MPCcyvovexaux.PutOutNotesOnSchedule(MPCWizMain.currentrow, "finish", MPCWizMain.FinishSymbolNoteString, 3, - 3)

            End If
            If Len(MPCWizMain.StartSymbolNoteString) > 0 Then
                MPCcyvovexaux.PutOutNotesOnSchedule(MPCWizMain.currentrow, "start", MPCWizMain.StartSymbolNoteString, 3, - 3)

            End If

            ' t is re-read before every baseline block because each drawn baseline adds two
            ' symbols. For example, after the current plan (2 symbols) and Baseline (2 more), t is
            ' 4 when Baseline 1 is reached, so its start is given 6.
            t = .getnumberofsymbolsinline(MPCWizMain.currentrow)
            ' A baseline is drawn only when its flag is set and its start parses as a date; its
            ' finish date is not tested. The start uses symbol slot*2-1 and bar style slot, and
            ' the finish uses symbol slot*2, the same values Setlegendentry gave its legend entry.
            ' Both carry empty label lines and only a tag string named after the baseline.
            If MPCWizFns.SmarterIsDate(cellrange.BaselineStart) And MPCWizMain.iMultipleBaseline = 1 Then
                bbb = MPCWizFns.GetSymbolTagString(tempstring, "baselinestart", "none", "none", "none", "none")
                tinystring = MPCWizFns.GetSymbolTagString(tempstring, "baselinefinish", "none", "none", "none", "none")
                tempbaselinerow1 = baselinepercentagerowstart * 2 - 1
                tempbaselinerow2 = baselinepercentagerowstart * 2

                'baselinestart = small
                .AddSymbol(MPCWizMain.currentrow, MPCWizFns.FormatTheDateStringShort(cellrange.BaselineStart), tempbaselinerow1, baselinepercentagerowstart, t + 2, 0, 0, 0, 0, 0, "", "", "", bbb)
                'baselinefinish
                .AddSymbol(MPCWizMain.currentrow, MPCWizFns.FormatTheDateStringShort(cellrange.BaselineFinish), tempbaselinerow2, 0, 0, 0, 0, 0, 0, 0, "", "", "", tinystring)
            End If

            t = .getnumberofsymbolsinline(MPCWizMain.currentrow)
            ' Same steps for Baseline 1, using its own slot; each later block differs only in the
            ' baseline number, fields and slot.
            If MPCWizFns.SmarterIsDate(cellrange.Baseline1Start) And MPCWizMain.iMultipleBaseline1 = 1 Then
                tempbaselinerow1 = baseline1percentagerowstart * 2 - 1
                tempbaselinerow2 = baseline1percentagerowstart * 2
                bbb = MPCWizFns.GetSymbolTagString(tempstring, "baseline1start", "none", "none", "none", "none")
                tinystring = MPCWizFns.GetSymbolTagString(tempstring, "baseline1finish", "none", "none", "none", "none")
                .AddSymbol(MPCWizMain.currentrow, MPCWizFns.FormatTheDateStringShort(cellrange.Baseline1Start), tempbaselinerow1, baseline1percentagerowstart, t + 2, 0, 0, 0, 0, 0, "", "", "", bbb)
                .AddSymbol(MPCWizMain.currentrow, MPCWizFns.FormatTheDateStringShort(cellrange.Baseline1Finish), tempbaselinerow2, 0, 0, 0, 0, 0, 0, 0, "", "", "", tinystring)
            End If

            t = .getnumberofsymbolsinline(MPCWizMain.currentrow)
            If MPCWizFns.SmarterIsDate(cellrange.Baseline2Start) And MPCWizMain.iMultipleBaseline2 = 1 Then
                tempbaselinerow1 = baseline2percentagerowstart * 2 - 1
                tempbaselinerow2 = baseline2percentagerowstart * 2

                bbb = MPCWizFns.GetSymbolTagString(tempstring, "baseline2start", "none", "none", "none", "none")
                tinystring = MPCWizFns.GetSymbolTagString(tempstring, "baseline2finish", "none", "none", "none", "none")
                .AddSymbol(MPCWizMain.currentrow, MPCWizFns.FormatTheDateStringShort(cellrange.Baseline2Start), tempbaselinerow1, baseline2percentagerowstart, t + 2, 0, 0, 0, 0, 0, "", "", "", bbb)
                .AddSymbol(MPCWizMain.currentrow, MPCWizFns.FormatTheDateStringShort(cellrange.Baseline2Finish), tempbaselinerow2, 0, 0, 0, 0, 0, 0, 0, "", "", "", tinystring)
            End If

            t = .getnumberofsymbolsinline(MPCWizMain.currentrow)
            If MPCWizFns.SmarterIsDate(cellrange.Baseline3Start) And MPCWizMain.iMultipleBaseline3 = 1 Then
                tempbaselinerow1 = baseline3percentagerowstart * 2 - 1
                tempbaselinerow2 = baseline3percentagerowstart * 2

                bbb = MPCWizFns.GetSymbolTagString(tempstring, "baseline3start", "none", "none", "none", "none")
                tinystring = MPCWizFns.GetSymbolTagString(tempstring, "baseline3finish", "none", "none", "none", "none")
                .AddSymbol(MPCWizMain.currentrow, MPCWizFns.FormatTheDateStringShort(cellrange.Baseline3Start), tempbaselinerow1, baseline3percentagerowstart, t + 2, 0, 0, 0, 0, 0, "", "", "", bbb)
                .AddSymbol(MPCWizMain.currentrow, MPCWizFns.FormatTheDateStringShort(cellrange.Baseline3Finish), tempbaselinerow2, 0, 0, 0, 0, 0, 0, 0, "", "", "", tinystring)
            End If

            t = .getnumberofsymbolsinline(MPCWizMain.currentrow)
            If MPCWizFns.SmarterIsDate(cellrange.Baseline4Start) And MPCWizMain.iMultipleBaseline4 = 1 Then
                tempbaselinerow1 = baseline4percentagerowstart * 2 - 1
                tempbaselinerow2 = baseline4percentagerowstart * 2

                bbb = MPCWizFns.GetSymbolTagString(tempstring, "baseline4start", "none", "none", "none", "none")
                tinystring = MPCWizFns.GetSymbolTagString(tempstring, "baseline4finish", "none", "none", "none", "none")


                .AddSymbol(MPCWizMain.currentrow, MPCWizFns.FormatTheDateStringShort(cellrange.Baseline4Start), tempbaselinerow1, baseline4percentagerowstart, t + 2, 0, 0, 0, 0, 0, "", "", "", bbb)
                .AddSymbol(MPCWizMain.currentrow, MPCWizFns.FormatTheDateStringShort(cellrange.Baseline4Finish), tempbaselinerow2, 0, 0, 0, 0, 0, 0, 0, "", "", "", tinystring)

            End If
            t = .getnumberofsymbolsinline(MPCWizMain.currentrow)
            If MPCWizFns.SmarterIsDate(cellrange.Baseline5Start) And MPCWizMain.iMultipleBaseline5 = 1 Then
                tempbaselinerow1 = baseline5percentagerowstart * 2 - 1
                tempbaselinerow2 = baseline5percentagerowstart * 2
                bbb = MPCWizFns.GetSymbolTagString(tempstring, "baseline5start", "none", "none", "none", "none")
                tinystring = MPCWizFns.GetSymbolTagString(tempstring, "baseline5finish", "none", "none", "none", "none")

                .AddSymbol(MPCWizMain.currentrow, MPCWizFns.FormatTheDateStringShort(cellrange.Baseline5Start), tempbaselinerow1, baseline5percentagerowstart, t + 2, 0, 0, 0, 0, 0, "", "", "", bbb)
                .AddSymbol(MPCWizMain.currentrow, MPCWizFns.FormatTheDateStringShort(cellrange.Baseline5Finish), tempbaselinerow2, 0, 0, 0, 0, 0, 0, 0, "", "", "", tinystring)

            End If
            t = .getnumberofsymbolsinline(MPCWizMain.currentrow)
            If MPCWizFns.SmarterIsDate(cellrange.Baseline6Start) And MPCWizMain.iMultipleBaseline6 = 1 Then
                tempbaselinerow1 = baseline6percentagerowstart * 2 - 1
                tempbaselinerow2 = baseline6percentagerowstart * 2
                bbb = MPCWizFns.GetSymbolTagString(tempstring, "baseline6start", "none", "none", "none", "none")
                tinystring = MPCWizFns.GetSymbolTagString(tempstring, "baseline6finish", "none", "none", "none", "none")


                .AddSymbol(MPCWizMain.currentrow, MPCWizFns.FormatTheDateStringShort(cellrange.Baseline6Start), tempbaselinerow1, baseline6percentagerowstart, t + 2, 0, 0, 0, 0, 0, "", "", "", bbb)
                .AddSymbol(MPCWizMain.currentrow, MPCWizFns.FormatTheDateStringShort(cellrange.Baseline6Finish), tempbaselinerow2, 0, 0, 0, 0, 0, 0, 0, "", "", "", tinystring)

            End If
            t = .getnumberofsymbolsinline(MPCWizMain.currentrow)
            If MPCWizFns.SmarterIsDate(cellrange.Baseline7Start) And MPCWizMain.iMultipleBaseline7 = 1 Then
                tempbaselinerow1 = baseline7percentagerowstart * 2 - 1
                tempbaselinerow2 = baseline7percentagerowstart * 2
                bbb = MPCWizFns.GetSymbolTagString(tempstring, "baseline7start", "none", "none", "none", "none")
                tinystring = MPCWizFns.GetSymbolTagString(tempstring, "baseline7finish", "none", "none", "none", "none")


                .AddSymbol(MPCWizMain.currentrow, MPCWizFns.FormatTheDateStringShort(cellrange.Baseline7Start), tempbaselinerow1, baseline7percentagerowstart, t + 2, 0, 0, 0, 0, 0, "", "", "", bbb)
                .AddSymbol(MPCWizMain.currentrow, MPCWizFns.FormatTheDateStringShort(cellrange.Baseline7Finish), tempbaselinerow2, 0, 0, 0, 0, 0, 0, 0, "", "", "", tinystring)

            End If
            t = .getnumberofsymbolsinline(MPCWizMain.currentrow)
            If MPCWizFns.SmarterIsDate(cellrange.Baseline8Start) And MPCWizMain.iMultipleBaseline8 = 1 Then
                tempbaselinerow1 = baseline8percentagerowstart * 2 - 1
                tempbaselinerow2 = baseline8percentagerowstart * 2
                bbb = MPCWizFns.GetSymbolTagString(tempstring, "baseline8start", "none", "none", "none", "none")
                tinystring = MPCWizFns.GetSymbolTagString(tempstring, "baseline8finish", "none", "none", "none", "none")


                .AddSymbol(MPCWizMain.currentrow, MPCWizFns.FormatTheDateStringShort(cellrange.Baseline8Start), tempbaselinerow1, baseline8percentagerowstart, t + 2, 0, 0, 0, 0, 0, "", "", "", bbb)
                .AddSymbol(MPCWizMain.currentrow, MPCWizFns.FormatTheDateStringShort(cellrange.Baseline8Finish), tempbaselinerow2, 0, 0, 0, 0, 0, 0, 0, "", "", "", tinystring)

            End If
            t = .getnumberofsymbolsinline(MPCWizMain.currentrow)
            ' Baseline 9 is the last of the ten blocks. Adding another baseline needs its own
            ' flag, slot variable, legend call and block like these.
            If MPCWizFns.SmarterIsDate(cellrange.Baseline9Start) And MPCWizMain.iMultipleBaseline9 = 1 Then
                tempbaselinerow1 = baseline9percentagerowstart * 2 - 1
                tempbaselinerow2 = baseline9percentagerowstart * 2
                bbb = MPCWizFns.GetSymbolTagString(tempstring, "baseline9start", "none", "none", "none", "none")
                tinystring = MPCWizFns.GetSymbolTagString(tempstring, "baseline9finish", "none", "none", "none", "none")


                .AddSymbol(MPCWizMain.currentrow, MPCWizFns.FormatTheDateStringShort(cellrange.Baseline9Start), tempbaselinerow1, baseline9percentagerowstart, t + 2, 0, 0, 0, 0, 0, "", "", "", bbb)
                .AddSymbol(MPCWizMain.currentrow, MPCWizFns.FormatTheDateStringShort(cellrange.Baseline9Finish), tempbaselinerow2, 0, 0, 0, 0, 0, 0, 0, "", "", "", tinystring)

            End If

        Next cellrange
End With
	End Sub
	
	''' <summary>
	''' Adds the next legend entry for one baseline. An imultbaseX of 0 is labelled plain "Baseline"
	''' and 1 to 9 become "Baseline N". rowMultbaseX is the slot whose symbols (slot*2-1 and slot*2)
	''' and bar style the entry shows. Slot 3, for example, gives symbols 5 and 6 with bar 3,
	''' matching what Putoutmultiplebaselines draws for that baseline.
	''' </summary>
	Public Sub Setlegendentry(ByVal imultbaseX As Integer, ByVal rowMultbaseX As Integer)
		Dim tempsymboleftorrightrow1 As Integer
		Dim tempsymboleftorrightrow2 As Integer
		Dim tempsymboltext1 As String
		
		If imultbaseX = 0 Then
			tempsymboltext1 = "Baseline"
		Else
			tempsymboltext1 = "Baseline " & CStr(imultbaseX)
		End If
		
		' Incremented before use, so each call writes one past the entry last set; after the
		' current plan's entry 1, the first call writes entry 2.
		nLegendEntry = nLegendEntry + 1
		
		With MPCcyvovexmain.objmilestones
			tempsymboleftorrightrow1 = rowMultbaseX * 2 - 1
			tempsymboleftorrightrow2 = rowMultbaseX * 2
			.setlegendsymbology(nLegendEntry, tempsymboleftorrightrow1, rowMultbaseX, tempsymboleftorrightrow2)
			.setlegendtext(nLegendEntry, tempsymboltext1)
			
		End With
	End Sub
	
	
	
	''' <summary>
	''' Restores the default column layout. The first left column shows the task name, and the other
	''' nine left columns and all ten right columns are set to none. FNname and errortext are set
	''' around the work to mark which routine and which step was last reached.
	''' </summary>
	Public Sub Resetcolumns()
		MPCWizMain.FNname = "resetcolumns"
		
		MPCcyvovexmain.errortext = "start"

		MPCWizMain.columnleft(1) = "name"
		MPCWizMain.columnleft(2) = "none"
		MPCWizMain.columnleft(3) = "none"
		MPCWizMain.columnleft(4) = "none"
		MPCWizMain.columnleft(5) = "none"
		MPCWizMain.columnleft(6) = "none"
		MPCWizMain.columnleft(7) = "none"
		MPCWizMain.columnleft(8) = "none"
		MPCWizMain.columnleft(9) = "none"
		MPCWizMain.columnleft(10) = "none"
		MPCWizMain.columnright(1) = "none"
		MPCWizMain.columnright(2) = "none"
		MPCWizMain.columnright(3) = "none"
		MPCWizMain.columnright(4) = "none"
		MPCWizMain.columnright(5) = "none"
		MPCWizMain.columnright(6) = "none"
		MPCWizMain.columnright(7) = "none"
		MPCWizMain.columnright(8) = "none"
		MPCWizMain.columnright(9) = "none"
		MPCWizMain.columnright(10) = "none"
		MPCcyvovexmain.errortext = "finish"
	End Sub
	
	''' <summary>
	''' Draws a percent-complete chart. Each task gets its name in column 3, its rounded percent in
	''' column 2, and either a bar whose length in days equals its percent or a "Not Started"
	''' symbol, all from one fixed start date so bars compare by length. Rows continue from the
	''' current value of MPCWizMain.currentrow, which this routine does not reset.
	''' </summary>
	Public Sub Putoutpercentagebars()
		''
		''  this module was dedicated  to putting out schedules and percentage bars
		''
		
		
		Dim cellrange As Microsoft.Office.Interop.MSProject.Task
		Dim tt As Integer
		Dim temprowtoputto As Integer
		Dim temppagenumber As Integer
		Dim temparrayofzerosandbelow(128) As Integer
		' Read here and again inside the setup block; the loop's start-date choice uses whichever
		' value was read last.
		Dim ntempdateformat As Integer = MPCcyvovexmain.GetDateFormat
		
		Dim tempprojectstartdate As String
		Dim tempprojectenddate As String
		MPCcyvovexmain.errortext = "start"

        Dim tempstartdate As String
        With MPCcyvovexmain.objmilestones

        
        MPCWizMain.Checkforescapekey()
        ' taskcount includes null entries but leaves out tasks excluded by the selection filter.
        ' This matches the main loop, which advances currentrow for null entries and takes back
        ' the advance for excluded tasks, so when currentrow starts at 0, row taskcount is the
        ' last row the loop reaches.
        taskcount = 0
		For Each cellrange In MPCWizMain.objproject.Tasks
			taskcount = taskcount + 1
			If cellrange Is Nothing Then
			ElseIf Len(MPCWizMain.SelectionFlag) > 3 And MPCcyvovexaux.TaskSelectFlag(cellrange) = False Then 
				taskcount = taskcount - 1
			Else
			End If
		Next cellrange
		' Any failure while setting up the chart is ignored, and drawing still goes ahead.
		Try 
            ' Column 1 is hidden; this routine writes only the "last task" marker into it.
            .setcolumnproperty(1, "hidden", "yes")
			
			' The chart range is written in the order the date format expects. Format 1 swaps the
			' two leading parts of the end date, format 2 puts the year first, and any other
			' format keeps these defaults.
			tempprojectstartdate = "1/1/2001"
			tempprojectenddate = "4/10/2001"
			ntempdateformat = MPCcyvovexmain.GetDateFormat
			Select Case ntempdateformat
				
				Case 0
					tempprojectstartdate = "1/1/2001"
					tempprojectenddate = "4/10/2001"
					
				Case 1
					tempprojectstartdate = "1/1/2001"
					tempprojectenddate = "10/4/2001"
					
				Case 2
					tempprojectstartdate = "2001/1/1"
					tempprojectenddate = "2001/4/10"
			End Select
            .setstartandenddates(tempprojectstartdate, tempprojectenddate)
            .SetDateHeading(1, "custom", 1) ' middle
			.SetDateHeading(2, "daily", 3) ' middle
			
			temprowtoputto = 1
			' Page tracking starts at 1, and the loop moves it forward only when a row falls on a
			' later page.
			MPCcyvovexmain.currentpage = 1
			.use20columns
            ''
            ''    here's where the legend is set by turning it on or off
            ''
            If MPCWizMain.iShowLegend = 0 Then
                ' Only the off case acts here; when iShowLegend is nonzero, the legend height is
                ' left as it was.
                .SetLegendHeight(0.0)
            End If
			
		Catch exception1 As System.Exception
			
		End Try
		
        
		Try 
            ' Lines per page falls back to 10 when the chart's value cannot be read as a number,
            ' and it sets the page breaks below.
            MPCWizMain.LinesPerPage = MPCWizFns.SmartStringToInt(CStr(.getlinesperpage), 10)
            .ResetEscapeKey()
            ' Cleared before the loop so a cancel left over from an earlier run does not stop this
            ' one at the first task.
            MPCcyvovexmain.bcanceltasks = False
		Catch 
            MPCWizFns.Logerrormessage("E2", "putoutpercentagebars")
		End Try
        ' numberofrows is the full task count, including null and excluded entries, so the status
        ' text shows progress against the whole project.
        MPCcyvovexmain.numberofrows = MPCWizMain.objproject.Tasks.Count
        ' The marker is skipped when no rows are expected, avoiding a write to row 0.
        If taskcount > 0 Then .putcell(taskcount, 1, "last task")
        
		For Each cellrange In MPCWizMain.objproject.Tasks
			Try 
				
                ' The row advances before the cancel and null checks. A null entry therefore
                ' leaves a blank row, while an excluded task takes the advance back below.
                MPCWizMain.currentrow = MPCWizMain.currentrow + 1
				
				MPCWizMain.currenttask = MPCWizMain.currentrow
				' Cancel is checked once per task; rows already drawn stay on the chart.
				If MPCcyvovexmain.bcanceltasks = True Then
					Exit For
				End If
				If cellrange Is Nothing Then
					Continue For
				ElseIf Len(MPCWizMain.SelectionFlag) > 3 And MPCcyvovexaux.TaskSelectFlag(cellrange) = False Then 
                    MPCWizMain.currentrow = MPCWizMain.currentrow - 1
                    ' the currentrow has to be decremented so that the taskselectflag is set correctly
                    ' if it is not set correctly then it is displayed incorrectly
                    ' is the currentrow will be set to the next row instead of the current row
					Continue For
				Else
                    MPCWizMain.Checkforescapekey()
					''
					''   here's where the data in the celltages is converted back to the cell on the schedule
					''
					
					MPCRefreshTagging.Putouttaskcelltags(MPCWizMain.currentrow, cellrange)
					
					.putcell(MPCWizMain.currentrow, 3, cellrange.Name)
					
					
					' The task and its hyperlink are kept in shared MPCWizMain fields once the
					' row's name and outline level are written.
					MPCWizMain.TS = cellrange
					MPCcyvovexmain.SetFixOutlineLevel(MPCWizMain.currentrow, cellrange.OutlineLevel)
					MPCWizMain.hyperlinkstring = cellrange.HyperlinkAddress
				End If
			Catch exception5 As System.Exception
                
                ' If reading or writing the task fails, the row stays advanced and the percent and
                ' page steps are skipped for it.
                MPCWizFns.Logerrormessage("E1", "putoutpercentagebars")
                Continue For
			End Try
			
			Try 
                MPCWizFns.Refreshstatusform("Task:" & CStr(MPCWizMain.currentrow) & " of: " & CStr(MPCcyvovexmain.numberofrows))
				
				' CInt rounds the percent to a whole number, which is written as text in column 2
				' and also sets the bar length below.
				tt = CInt(cellrange.PercentComplete)
                .putcell(MPCWizMain.currentrow, 2, CStr(tt))
                
				' Every bar starts on the chart's own start date, so a bar's length alone shows
				' its percent. Format 1 needs no swap here because day and month are both 1.
				tempstartdate = "1/1/2001"
				Select Case ntempdateformat
					
					Case 0
						tempstartdate = "1/1/2001"
						
					Case 1
						tempstartdate = "1/1/2001"
						
					Case 2
						tempstartdate = "2001/1/1"
				End Select
				' Worked example: 40 percent gives a bar 40 days long from the start date, while 0
				' percent gives the "Not Started" symbol instead.
				If cellrange.PercentComplete > 0 Then
					tt = CInt(cellrange.PercentComplete)
                    .addtaskusingduration(MPCWizMain.currentrow, tempstartdate, 3, 2, 0, 4, tt, "Day")
				Else
                    .AddSymbol(MPCWizMain.currentrow, tempstartdate, 5, 0, 0, 0, 0, 0, 0, 0, "Not Started")
                End If
				
			Catch exception2 As System.Exception
                
                ' A failure here also skips the page check for this task.
                MPCWizFns.Logerrormessage("E2", "putoutpercentagebars")
                Continue For
			End Try
			'begin by handling the page breaks
			
			Try 
                MPCcyvovexmain.errortext = "newpage"
				' Worked example: with 10 lines per page, rows 1 to 9 give page 1 and row 10 gives
				' page 2 (Int(10 / 10) + 1), so the page changes at each multiple of LinesPerPage.
				temppagenumber = CInt(Int(MPCWizMain.currentrow / MPCWizMain.LinesPerPage)) + 1
				' Pages only move forward, so setcurrentpage is called once for each new page
				' reached.
				If temppagenumber > MPCcyvovexmain.currentpage Then
					.setcurrentpage(temppagenumber)
					MPCcyvovexmain.currentpage = temppagenumber
				End If
			Catch exception3 As System.Exception
                ' A page failure is logged and the loop carries on with the next task.
                MPCWizFns.Logerrormessage("E3", "putoutpercentagebars")
			End Try
		Next cellrange
' Marks that the routine reached its end.
MPCcyvovexmain.errortext = "finish"
End With

    End Sub
End Module
