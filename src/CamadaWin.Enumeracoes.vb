''' <summary>
''' Marks which persistence action a DTO asks the business layer for, with zero meaning none.
''' </summary>
Public Enum FlagAction
    Insert = 1
    Update = 2
    Delete = 3
    NoAction = 0
End Enum
