''' <summary>
''' Six EN steel standards; EN10025_2 is 0 and the rest follow at 1 to 5.
''' </summary>
Public Enum enumSteelStandard
    EN10025_2 = 0
    EN10025_3
    EN10025_4
    EN10210_1
    EN10219_1
    EN10149_2
End Enum
