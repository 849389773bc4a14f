''' <summary>
''' Six standard codes numbered 0 to 5, with EN10025_2 as the default value 0.
''' </summary>
Public Enum enumSteelStandard
    EN10025_2 = 0
    EN10025_3 = 1
    EN10025_4 = 2
    EN10210_1 = 3
    EN10219_1 = 4
    EN10149_2 = 5

End Enum
