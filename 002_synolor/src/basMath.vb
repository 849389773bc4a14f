Option Strict Off
Option Explicit On
Public Module basMath
'*----------------------------------                        
'* Modul för matemeriska och geometriska funktioner   
'*                                                           
'* Funktioner för typen single                             
'*   arccot         Cotangens invers i grader                   
'*   acot           Cotangens invers i grader                   
'*   cot            Cotangens (grader)                          
'*   cotrad         Cotangens (radianer)                          
'*   radians        Omräkning grader till radianer               
'*   GenCirkelGeom  Gennererar punkterna från en cirkel         
'*   GenCirkelBageXY Generera bågen mellan GradBeg och GradEnd
'*   Max        Den största av de två variablerna      
'*   min        Det minsta av de två variablerna       
'*   nint       Närmaste heltal                        
'*   Skar       Skärningspunkten mellan två linjer     
'*  YIntp      Interpolering                           
'* Test funktioner
'*   Tal2RitningsText - Funktion som returnerar högerställt textar (används vid ritning av måtttext)*
'* Metoder            
'*   packArray     Packa upp matriser                 
'*---------------------------------                         
Public Const Convertmm4tom4 As Single = 0.000000000001 '1E-12
Public Const Convertmm3tom3 As Single = 0.000000001 '1E-09
Public Const Convertm4tomm4 As Single = 1000000000000.0# '1E12
Public Const Convertm3tomm3 As Single = 1000000000
Public Const Convertmm2tom2 As Single = 0.000001 '1E-06
Public Const Convertm2tomm2 As Single = 1000000
Public Const Convertmm6tom6 As Single = 0.000000000000000001
Public Const Convertmmtom As Single = 0.001 '1E-03
Public Const Convertmtomm As Single = 1000
Public Const ConvertkNtoMN As Single = 0.001 '1E-03
''' <summary>
''' 72 points per inch divided by 25.4 mm per inch gives 2.8346457 points per millimetre.
''' </summary>
Public Const PointsPermm As Single = 2.8346457 '* Antal punkter(Points) per millimeter
Public Const DensitetStal As Short = 7858
    ''' <summary>
    ''' Shifts every element one step towards index 0 and drops element 0. The length is unchanged
    ''' and the last element keeps its value, so {1,2,3} becomes {2,3,3}.
    ''' </summary>
    Public Sub packArray(ByRef array() As Single)
        
        Dim i As Integer
        For i = 0 To array.Length - 2
            array(i) = array(i + 1)
        Next
    End Sub
    ''' <summary>
    ''' Integer version of the same left shift.
    ''' </summary>
    Public Sub packArray(ByRef array() As Integer)
        
        Dim i As Integer
        For i = 0 To array.Length - 2
            array(i) = array(i + 1)
        Next 
    End Sub
''' <summary>
''' Straight-line interpolation. An x outside x1..x2 is extrapolated, not clamped. E.g. (0,0) and
''' (10,100) at x = 2.5 give 25. When x1 and x2 are within 1E-10 of each other, y1 is returned.
''' </summary>
Function YIntp(ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single, ByVal x As Single) As Single
    
    '* Interpolera mellan (x1,y1) och (x2,y2)
    '* Fel då (X2 = X1)
    If System.Math.Abs(x2 - x1) < (0.0000000001) Then
        YIntp = y1
    Else
        YIntp = y1 + ((y2 - y1) / (x2 - x1)) * (x - x1)
    End If
    
End Function
Public Function Max(ByVal a As Single, ByVal b As Single) As Single
    
    If a > b Then
        Max = a
    Else
        Max = b
    End If
    
End Function
Public Function Min(ByVal a As Single, ByVal b As Single) As Single
    
    If a < b Then
        Min = a
    Else
        Min = b
    End If
    
End Function

''' <summary>
''' Points every 10 degrees from 0 to 360 inclusive, 37 in all, with the last repeating the first so
''' the outline closes. Geom(0, i) is x and Geom(1, i) is y, so index 36 must exist. On return
''' iAntalkrd is the count (37), not the last index.
''' </summary>
Public Sub GenCirkelGeom(ByVal radie As Single, ByRef Geom(,) As Single, ByRef iAntalkrd As Integer)
'* Generera cirkeln
Dim alha As Single

    iAntalkrd = -1
    alha = 0
    Do
        iAntalkrd = iAntalkrd + 1
        Geom(0, iAntalkrd) = System.Math.Cos(alha * System.Math.PI / 180) * radie
        Geom(1, iAntalkrd) = System.Math.Sin(alha * System.Math.PI / 180) * radie
        alha = alha + 10
    Loop Until alha > 360
    '* Sluta cirkeln i startpunkt
    iAntalkrd = iAntalkrd + 1
End Sub
''' <summary>
''' One point every 10 degrees from GradBeg up to GradEnd. GradEnd is included only when the span is
''' a multiple of 10, so 0 to 95 gives 10 points. If GradEnd is below GradBeg, nothing is written
''' and iAntalkrd is 0.
''' </summary>
Public Sub GenCirkelBageXY(ByVal radie As Single, ByVal GradBeg As Single, ByVal GradEnd As Single, ByRef x() As Single, ByRef y() As Single, ByRef iAntalkrd As Integer)
'* Generera cirkelns bage
Dim alha As Single

    iAntalkrd = -1
    For alha = GradBeg To GradEnd Step 10
        iAntalkrd = iAntalkrd + 1
        x(iAntalkrd) = System.Math.Cos(alha * System.Math.PI / 180) * radie
        y(iAntalkrd) = System.Math.Sin(alha * System.Math.PI / 180) * radie
    Next
    
    ' Turns the last index into a count.
    iAntalkrd = iAntalkrd + 1
End Sub

''' <summary>
''' Adds 0.49 and floors, so halves round down: 2.5 gives 2 and 2.51 gives 3. Negative values floor
''' as well, so -1.6 gives -2.
''' </summary>
Public Function nint(ByVal s As Single) As Integer
    
    Return Int(s + 0.49)
End Function

''' <summary>
''' Floors s and moves an even result up by one. E.g. 4.7 gives 5, 5.3 gives 5 and -0.5 gives -1.
''' </summary>
Public Function NarmastUddaTal(ByVal s As Single) As Integer
    
    Dim tal As Integer
    tal = Int(s)
    If (tal And &H1S) = 0 Then
        tal = tal + 1
    End If
    
    Return tal
    
End Function

''' <summary>
''' Floors s and moves an odd result up by one. E.g. 5.3 gives 6 and 4.7 gives 4.
''' </summary>
Public Function NarmastJamnaTal(ByVal s As Single) As Integer
    
    Dim tal As Integer
    tal = Int(s)
    If tal And &H1S Then
        tal = tal + 1
    End If
    
    Return tal
End Function

''' <summary>
''' Inverse cotangent in degrees, in the open range 0 to 180. s = 1 gives 45, s = 0 gives 90 and s =
''' -1 gives 135.
''' </summary>
Public Function arccot(ByVal s As Single) As Single
    
    Return ((System.Math.PI / 2) - System.Math.Atan(s)) * 180 / System.Math.PI
    
    
End Function

''' <summary>
''' 90 plus the arctangent in degrees, so 180 - acot(s) equals arccot(s); s = 1 gives 135.
''' </summary>
Public Function acot(ByVal s As Single) As Single
    
    Return ((System.Math.Atan(s) + 2 * System.Math.Atan(1)) * 180 / System.Math.PI)
    
End Function

Public Function cot(ByVal grad As Single) As Single
    
    Return 1 / System.Math.Tan(grad * System.Math.PI / 180)
End Function

Public Function cotrad(ByVal rad As Single) As Single
    
    Return 1 / System.Math.Tan(rad)
End Function

''' <summary>
''' Intersects the unbounded lines through the two point pairs. On return ret is only ever "Y" or
''' "N"; "1" and "2" are internal marks for a vertical first or second line. Two vertical lines, or
''' equal slopes, give "N" even when the lines coincide. E.g. (0,0)-(2,2) and (0,2)-(2,0) give x =
''' (2 - 0) / (1 + 1) = 1 and z = 1.
''' </summary>
Public Sub Skar(ByVal x1 As Single, ByVal z1 As Single, ByVal x2 As Single, ByVal z2 As Single, ByVal X3 As Single, ByVal Z3 As Single, ByVal X4 As Single, ByVal Z4 As Single, ByRef xRet As Single, ByRef zRet As Single, ByRef ret As String)
    '* Returparameter för ret:
    '*  "Y"  Linjerna skär varandra.
    '*  "1"  Linjerna skär varandra i (xret,zret).
    '*  "2"  Linjerna skär varandra i (xret,zret).
    '*  "N"  Linjerna är parallella, eller en eller båda linjerna är ej begränsande,
    '*       eller en eller båda linjernas ändpunkter sammanfaller (oändlig skärning).
    '*
    Dim k1 As Single, k2 As Single, m1 As Single, m2 As Single
    ret = "Y"
    xRet = 0
    zRet = 0
    '* Bestäm linjernas riktningskoefficient.
    '*
    If x1 = x2 Then
        xRet = x1
        ret = "1"
    Else
        k1 = (z2 - z1) / (x2 - x1)
        m1 = z1 - k1 * x1
    End If
    If X3 = X4 Then
        If ret = "1" Then
            ret = "N"
        Else
            ret = "2"
            xRet = X3
        End If
    Else
        k2 = (Z4 - Z3) / (X4 - X3)
        m2 = Z3 - k2 * X3
    End If
    ' Slopes are compared exactly.
    If ret = "Y" And k1 = k2 Then
        ret = "N"
    End If
    '*
    If ret = "1" Then
        zRet = k2 * xRet + m2
        ret = "Y"
    ElseIf ret = "2" Then
        zRet = k1 * xRet + m1
        ret = "Y"
    ElseIf ret = "Y" Then
        xRet = (m2 - m1) / (k1 - k2)
        zRet = k1 * xRet + m1
    End If
End Sub

Public Function Tal2RitningsText(ByVal ftal As Single, ByVal szFormatString As String) As String
    
    Dim szStr As String
    Dim szTemp As String
    
    szTemp = ftal.ToString(szFormatString)
    
    ' Högerställ texten
    szStr = Space(System.Math.Max(0, Len(szFormatString) - Len(szTemp)))
    szStr = szStr + szTemp
    
    Tal2RitningsText = szStr
    
End Function

Public Function pi() As Single
    
    '* 6 decimaler
    pi = 3.141593
    
End Function

Public Function b2Int(ByVal b As Boolean) As Short
    
    If b = True Then
        Return 1 
    Else
        Return 0
    End If
    
End Function

Public Function radians(ByVal grad As Single) As Single
    
    radians = (System.Math.PI / 180) * grad
    
End Function

End Module

Module basMathVinklar
    '*----------------------------------                        
    '* Modul för matemeriska och geometriska funktioner   
    '*                                                           
    '* Funktioner                                               
    '*   Grd2Rad       Omvandla graderna till radianer           
    '*   Rad2Grd       Omvandla radianer till grader             
    '*   ACOTgrd       Cotangens invers i grader                 
    '*   COTgrd        Cotangens med grader                      
    '*                                                           
    '* Metoder                                                   
    '*   SwitchTal     ordna vektorn från slutet till början     
    '*   Switchxkrd    Flippa koordinaterna och ordna vektorn    
    '*                                                           
    '* Signaturer                                                
    '*   ADBV    Allmänna betongdokument                         
    '*---------------------------------                         
    Public Function Grd2Rad(ByRef fAlhpa As Single) As Single
        
        Grd2Rad = fAlhpa * System.Math.PI / 180
        
    End Function
    Public Function Rad2Grd(ByRef fAlhpa As Single) As Single
        
        Rad2Grd = fAlhpa / System.Math.PI * 180
        
    End Function
    Public Function COTgrd(ByRef fAlhpa As Single) As Single
        ' Within 1 degree of 90 or 270 the result is forced to 0, so 89.5 gives 0 instead of about
        ' 0.0087.
        If System.Math.Abs(fAlhpa - 90) < 1 Or System.Math.Abs(fAlhpa - 270) < 1 Then
            COTgrd = 0
        Else
            COTgrd = 1 / System.Math.Tan(Grd2Rad(fAlhpa))
        End If
    End Function

    Public Function ACOTgrd(ByRef fTal As Single) As Single
        
        ' The result lies between -90 and 90, so a negative input gives a negative angle, unlike
        ' arccot. An input of 0 makes 1/0 infinite, and the result is 90.
        ACOTgrd = System.Math.Atan(1 / fTal) * 180 / System.Math.PI
    End Function

    ''' <summary>
    ''' Reverses Vektor(1) to Vektor(Antal) in place. Index 0 is untouched, and for an odd Antal the
    ''' middle element stays put.
    ''' </summary>
    Public Sub SwitchTal(ByRef Vektor() As Single, ByRef Antal As Integer)
        
        Dim i As Integer
        Dim Dum As Single
        '* ordna vectorn från slutet till början
        '*
        For i = 1 To Antal / 2
            Dum = Vektor(i)
            Vektor(i) = Vektor(Antal + 1 - i)
            Vektor(Antal + 1 - i) = Dum
        Next
    End Sub
    ''' <summary>
    ''' Mirrors 1-based coordinates about the last one and then reverses their order: 0, 2, 5
    ''' becomes 5, 3, 0 and then 0, 3, 5.
    ''' </summary>
    Public Sub Switchxkrd(ByRef x() As Single, ByRef Antal As Integer)
        
        Dim i As Integer
        '*
        '* Flippa X, x(i) = L-x(i)
        '*
        For i = 1 To Antal
            x(i) = (x(Antal) - x(i))
        Next
        '* ordna vectorn från slutet till början
        '*
        SwitchTal(x, Antal)
        
    End Sub
End Module
