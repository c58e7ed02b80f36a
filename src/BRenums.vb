Option Strict On
Option Explicit On 

''' <summary>
''' These values are stored as single bytes in the settings file, so their order must not change.
''' </summary>
Friend Enum Allow As Byte
    No
    Yes
End Enum

'An Enumeration which determines the type of current List
Public Enum ListType As Byte
    NoList
    Bills_Payable
    Bills_Receivable
    Bills_Schedule
    Bills_History
End Enum

'A structure of exactly 2 bytes. Contains enumerations of fileters enabled or not
Public Structure FilterState
    ''' <summary>
    ''' Both fields are Byte enums.
    ''' </summary>
    Public State As FilterStates
    Public List As ListType
End Structure

Public Enum FilterStates As Byte
    NonFiltered
    Filtered
End Enum

Public Enum ReportTypes As Byte
    Payable
    Receivable
    History
    HistoryGraph
End Enum

'An Enumeration which determines the action taken on the Bills by the user
Public Enum BRaction As Byte
    NoAction
    ADD
    EDIT
    DELETE
    REPLACE
End Enum
