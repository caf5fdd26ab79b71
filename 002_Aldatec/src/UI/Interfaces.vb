' Enumerations naming the job-list filter modes and the columns a search can target, where
' _All_Columns selects every column.
Namespace UI
Public Enum FilterType
    All_Jobs
    All_Jobs_By_Status
    All_Jobs_By_Priority
    All_Jobs_By_Job_Type
End Enum

Public Enum SearchColumns
    _All_Columns
    _Booking_ID
    _Day
    _Date
    _Time
    _Duration
    _Customer
    _Contact
    _Address
    _Suburb
    _Supplier
    _Operator
    _Attachments
    _Notes
    _Last_Updated
End Enum
End Namespace
