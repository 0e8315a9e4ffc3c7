''' <summary>
''' Interface ids that the user-activity log records for a screen. None (0) is used where a screen
''' logs under no interface of its own.
''' </summary>
Public Enum ModuleId
    None = 0
End Enum
