' Plain stand-in for Microsoft Project (not on these machines): the enumerations and constants
' that the program names, with the values Microsoft documents for them.

Public Enum PjPoolOpen
    pjPromptPool = 0
End Enum

Public Enum PjSaveType
    pjDoNotSave = 0
    pjPromptSave = 2
End Enum

Public Enum PjProjectType
    pjProjectTypeNonEnterprise = 1
End Enum

Public Enum PjStatusType
    pjComplete = 0
    pjOnSchedule = 1
    pjLate = 2
    pjFutureTask = 3
End Enum

Public Enum PjTaskTimescaledData
    pjTaskTimescaledCost = 5
    pjTaskTimescaledBCWP = 11
    pjTaskTimescaledBCWS = 12
    pjTaskTimescaledACWP = 120
End Enum

Public Enum PjUnit
    pjDay = 7
End Enum

Public Enum PjCalculation
    pjAutomatic = -1
End Enum

Public Enum PjFieldType
    pjTask = 0
End Enum

' Field constants are the Microsoft Project XML FieldIDs of the stand-in's field table (Mspdi.FieldIDs).
Public Enum PjField
    pjTaskText1 = 188743731
End Enum
