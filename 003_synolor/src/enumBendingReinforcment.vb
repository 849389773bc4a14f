' Assigns fixed integer codes 0 through 6 to seven bending reinforcement cases.
Option Explicit On 

Imports System
Imports System.Windows.Forms


Public Enum enumBendingReinforcment
    eAs_uls = 0
    eAs_sls = 1
    eAs_uls_acting = 2
    eAs_aso = 3
    eAs_fatigue = 4
    eAs_CoverCurve = 5
    eAs_lb = 6
End Enum
