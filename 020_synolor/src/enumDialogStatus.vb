''' <summary>
''' Denna carakteriserar indelningen av dialog.</summary>
Public Enum enumDialogStatus
    ''' <summary>
    ''' eBreak is 0, the default of an unassigned status variable.
    ''' </summary>
    eBreak
    ePrevious
    eNext
End Enum
