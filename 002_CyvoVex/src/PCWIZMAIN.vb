' Holds module-wide state shared across the program: template settings, field names for symbol
' text and timeline layout, stoplight and shading values, and fixed-size arrays of field names and
' coded entries. The fields are public, so other code reads and writes them directly, and nothing
' shown here gives them initial values, so they start as Nothing, 0 or False. The one routine
' copies 32 combo bitmap names from objmilestonestemp into ComboBitmapNames and raises
' bTempfilesloaded only when every copy succeeds.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Module pcwizmain




    'CustomConstructLibrary variables





    Public bColumnValueDateValid As Boolean
    Public iUseCustomCodedSymbolsAndBarsTemplate As Integer






    Public messageboxtitle As String


    Private newformtoshow As System.Windows.Forms.Form


    Public codedsymbolsandbarsRowNumber As String
    Public codedsymbolsandbarsSymbology As String
    Public codedsymbolsandbarsToolbox As String
    Public codedsymbolsandbarsStatusField As String
    'if enterprise fields are on main build field list


    Public bOverridePercent As Boolean
    Public bCritical As Boolean






    Public bMvarloaded As Boolean
    Public bResourcesRetrieved As Boolean
    Public bfileopentest As Boolean
    Public bAppIsStarted As Boolean

    Public codedformname As String
    Public bsymbologytemplateloaded As Boolean
    'use this for whether custom task links are supposed to be shown

    'these are used to position custom construct form
    Public codedsymbolsDropDown2 As String
    Public codedsymbolsDropDown3 As String
    Public codedsymbolsDropDown4 As String
    Public codedsymbolsDropDown5 As String
    Public codedsymbolsDropDown6 As String
    Public codedsymbolsCheckbox1 As Integer
    Public codedsymbolsDropDown7 As String
    Public CodeFieldforDynamicRollup As String
    Public CompareCodeLength As Integer
    'codedpresentationtimeline startdate and Finish date are supposed to be
    ' taken from codedsymbolseditdate1a and editdate2
    Public codedpresentationtimelinestartdate As String
    Public codedpresentationtimelinefinishdate As String
    Public codedpresentationtimelineSymbologyTypeField As String
    Public codedpresentationtimelineSymbolTextField As String
    Public codedpresentationtimelineCodeField As String
    Public codedpresentationtimelinemilestonesperrow As Integer

    Public dateformatstring As String





    Public HelpTopicNumber As Integer





    'these are in new pixels


    Public pjApplication As Object


    Public ProjectTasks As Object


    Public RefreshMSProjectFilename As String




    Public StartDateRange As String
    Public StartSymbolTextLine1Field As String
    Public StartSymbolTextLine2Field As String
    Public StartSymbolTextLine3Field As String
    Public FinishSymbolTextLine1Field As String
    Public FinishSymbolTextLine2Field As String
    Public FinishSymbolTextLine3Field As String
    Public stoplight4 As Integer
    Public stoplight2 As Integer
    Public stoplight1 As Integer
    Public stoplight3 As Integer
    Public stoplight5 As Integer
    Public stoplighttitle As String

    Public ShowDependencies As Integer
    Public SuppressShading As Integer
    Public DefaultThemeShading As Integer
    Public hidegridlines As Integer


    Public taskoutlineshading1 As Integer
    Public Templatedescrip As String
    Public taskoutlineshading2 As Integer
    Public taskoutlineshading3 As Integer
    Public taskoutlineshading4 As Integer
    Public taskoutlinegrad1 As Integer
    Public taskoutlinegrad2 As Integer
    Public taskoutlinegrad3 As Integer
    Public taskoutlinegrad4 As Integer
    Private templatename As String
    Public templatesfolder As String
    Public useroutlinelevelforsummary As Integer



    Private rc As Integer
    Public RefreshMSProjectFilter As String
    ''' <summary>
    ''' VB array declarations give the upper bound, not the count, so this holds 22 entries indexed
    ''' 0 through 21; the same rule applies to every array below.
    ''' </summary>
    Public numberfields(21) As String



    ''' <summary>
    ''' Upper bound 550 gives 551 slots, indexes 0 to 550.
    ''' </summary>
    Public resfieldlist(550) As String
    Public textfields(31) As String
    ''' <summary>
    ''' This array and tasknamecodelist share the upper bound 300, so an index valid in one is valid
    ''' in the other.
    ''' </summary>
    Public tasknamelist(300) As String
    Public tasknamecodelist(300) As String


    ''' <summary>
    ''' The coded arrays here use upper bound 30 (31 slots), except codedsymbologydanny, which stops
    ''' at 20.
    ''' </summary>
    Public codedcolor(30) As Integer
    Public codedtitle(30) As String
    Public codedcode(30) As String
    Public codedsymbology(30) As String
    Public codedsymbologydanny(20) As Integer
    Public codedmilestonesrow(30) As Integer
    Public codedtoolboxrow(30) As Integer



    ''' <summary>
    ''' Fills the combo bitmap name table from objmilestonestemp and marks the temporary files as
    ''' loaded.
    ''' </summary>
    Public Sub getbitmapnamesx()

        ' Records the routine name in the shared fnname before any work is done.
        fnname = "getbitmapnames"

        logthis("1", "getbitmapnames")
        Dim i As Integer
        Try
            ' Only slots 1 to 32 are filled, so index 0 of ComboBitmapNames is left untouched.
            For i = 1 To 32
                ComboBitmapNames(i) = objmilestonestemp.GetComboBitmap(i)
            Next i
            ' Reached only if all 32 calls return; if call 10 throws, slots 1 to 9 keep their new
            ' values and the flag keeps its previous value.
            bTempfilesloaded = True
        Catch ex As Exception
            ' The exception is logged with code E1 and not rethrown, so callers see no failure
            ' except the unset flag.
            logerrormessage("E1", "getbitmapnames")
        End Try

    End Sub

End Module
