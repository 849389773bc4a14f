''' <summary>
''' Holds a shared table of load types, each a description plus a bound-or-free flag, and a
''' per-instance selected type that reads from that table. clsLoadType_Base exposes the selected
''' row's text, free flag and colours, moves the whole table to and from InputParam, and prints it.
''' clsLoadTypeRow is one table entry, and clsLoadType supplies six default rows and the enumeration
''' whose values are the table keys. Changing the type or the free flag sets a modified flag that
''' reads back True once and then resets.
''' </summary>
Public MustInherit Class clsLoadType_Base
    Public mTyp As clsLoadType.enumStandard = clsLoadType.enumStandard.eDeadweight
    Public MustOverride ReadOnly Property Farg() As enumFarg

    Protected MustOverride Sub InitLista()
    ''' <summary>
    ''' Lista is Shared, so every instance reads the same rows; its keys are expected to run from 0
    ''' to Count - 1, because Description, SetIndataParam and Report index it that way.
    ''' </summary>
    Public Shared Lista As New Dictionary(Of Integer, clsLoadTypeRow)
    Public Sub New()
        ' InitLista runs from the base constructor. clsLoadType's version clears and refills the
        ' shared Lista, so each new instance discards any rows loaded from InputParam.
        InitLista()
    End Sub
    Public Shared Function Count() As Integer
        Return Lista.Count
    End Function
    Property Typ As clsLoadType.enumStandard
        Get
            Return mTyp

        End Get
        Set(ByVal value As clsLoadType.enumStandard)
            If (mTyp <> value) Then
                Modifierad = True
                mTyp = value
            End If
        End Set
    End Property

    ReadOnly Property Text As String
        Get
            ' The enum converts to the Integer key, and a type with no row in Lista throws
            ' KeyNotFoundException.
            Return Lista(Typ).Desc
        End Get
    End Property

    Property Typ_base_1 As Integer
        Get
            ' This is Typ counted from 1: setting 3 selects eEartpressure, which has value 2.
            Return Typ + 1
        End Get
        Set(ByVal v As Integer)
            Typ = v - 1
        End Set
    End Property


    ReadOnly Property bEgenTyngd As Boolean
        Get
            Return Typ = clsLoadType.enumStandard.eDeadweight
        End Get
    End Property


    ReadOnly Property TextFarg As enumFarg
        Get
            ' Farg values eWhite and eSand map to eBlack, and all others to eWhite.
            Select Case Farg
                Case enumFarg.eWhite, enumFarg.eSand
                    Return enumFarg.eBlack
                Case Else
                    Return enumFarg.eWhite
            End Select

        End Get
    End Property

    Property Fri As Boolean
        Get
            Return Lista(Typ).fri()
        End Get
        Set(ByVal value As Boolean)
            ' The row's Modifierad stores the new flag and reports whether it changed; only a
            ' change sets mModifierad.
            If Lista(Typ).Modifierad(value) Then mModifierad = True
        End Set
    End Property

    Public Shared Property Description As List(Of String)
        Get
            Dim List As New List(Of String)
            For i = 0 To Lista.Count - 1
                List.Add(Lista(i).Desc)
            Next
            Return List
        End Get
        Set(value As List(Of String))
            For i = 0 To Lista.Count - 1
                ' value needs at least Lista.Count entries, and any extra entries are ignored.
                Lista(i).Desc = value(i)
            Next
        End Set
    End Property


    ReadOnly Property Beskrivning As String
        Get
            Return Lista(Typ).Beskrivning
        End Get
    End Property

    Public Sub SetIndataParam()
        For i As Integer = 0 To Lista.Count - 1

            basCyraDex.cyraDex.InputParam.SetIndataParamText(enumInPar.eLast_rad_Text, Lista(i).Desc, i, 0)

            If Lista(i).Bunden Then
                ' Bunden is stored as "J" or "N", and the clsLoadTypeRow constructor reads it back
                ' by comparing with "J".
                basCyraDex.cyraDex.InputParam.SetIndataParamText(enumInPar.eLast_rad_Bunden, "J", i, 0)
            Else
                basCyraDex.cyraDex.InputParam.SetIndataParamText(enumInPar.eLast_rad_Bunden, "N", i, 0)
            End If

        Next


    End Sub

    Public Sub GetIndataParam()
        Dim i = 0
        ' Lista is replaced only if row 0 exists; rows are then read up to the first undefined
        ' index, so a gap ends the table.
        If basCyraDex.cyraDex.InputParam.GetOmIndataDefinierat(enumInPar.eLast_rad_Text, i, 0) Then
            Lista.Clear()
            While basCyraDex.cyraDex.InputParam.GetOmIndataDefinierat(enumInPar.eLast_rad_Text, i, 0)
                Lista.Add(i, New clsLoadTypeRow(basCyraDex.cyraDex.InputParam.GetIndataParamText(enumInPar.eLast_rad_Text, i, 0), basCyraDex.cyraDex.InputParam.GetIndataParamText(enumInPar.eLast_rad_Bunden, i, 0)))
                i = i + 1
            End While
        End If
    End Sub

    Property Modifierad As Boolean
        Get
            ' Reading returns the flag and clears it, so only the first read after a change sees
            ' True.
            If mModifierad Then
                mModifierad = False
                Return True
            Else
                Return False
            End If
        End Get
        Set(value As Boolean)
            mModifierad = value
        End Set
    End Property
    Dim mModifierad As Boolean = False


    Public Shared Function FRI_base_0(typ As Integer) As Boolean
        If typ < Lista.Count Then
            Return Lista(typ).fri()
        End If
        Return False
    End Function
    Public Shared Function FRI_base_1(typ As Integer) As Boolean
        ' typ counts from 1, so typ 1 reads key 0; numbers above Count give False.
        If typ <= Lista.Count Then
            Return Lista(typ - 1).fri()
        End If
        Return False
    End Function
    Public Shared Function Text_base_1(ByVal typ As Integer) As String
        If typ <= Lista.Count Then
            Return Lista(typ - 1).Desc
        Else
            Return CStr(Nothing)
        End If
    End Function

    Public Shared Sub Report(ByVal List As List(Of Integer))
        Dim Rubrik As String
        Rubrik = "Definition av laster......................................@"
        Dim s As String = Nothing

        With basCyraDex.cyraDex.Doc
            .BeginTable(5)
            For Each i In List
                If .PrintHeading(1) Then
                    .AddRows(2)
                    .AddText(Rubrik)
                    .AddRows(1)
                End If
                ' FRI_base_1(i + 1) reads the same row as Lista(i). Each line shows i + 1, the
                ' description, and then fri or bunden after T35.
                If FRI_base_1(i + 1) Then
                    .AddWrite({"I2", "2X", "A", "T35", "A"}, i + 1, Lista(i).Desc, "fri")
                Else
                    .AddWrite({"I2", "2X", "A", "T35", "A"}, i + 1, Lista(i).Desc, "bunden")
                End If
            Next
            .EndTable()
        End With

    End Sub

End Class

Public Class clsLoadTypeRow

    Public Desc As String
    Public Bunden As Boolean

    Public Sub New(ByVal Desc As String, ByVal szBunden As String)
        Me.Desc = Desc
        ' Only an exact "J" makes the row bound; any other text, the empty string included, makes
        ' it free.
        Bunden = (szBunden = "J")
    End Sub
    Function Beskrivning() As String
        If (Bunden) Then
            Return Desc & ",Bunden"
        Else
            Return Desc & ",Fri"
        End If
    End Function

    Public Function fri() As Boolean
        Return Bunden = False
    End Function

    ''' <summary>
    ''' Bunden becomes Not bFri, and the result is True only if that changes it. A bound row given
    ''' True returns True and turns free, and a second True then returns False.
    ''' </summary>
    Public Function Modifierad(bFri As Boolean) As Boolean
        Modifierad = False
        If bFri Then
            If Bunden Then
                Modifierad = True
            End If
            Bunden = False
        Else
            If fri() Then
                Modifierad = True
            End If
            Bunden = True
        End If
    End Function

End Class

Public Class clsLoadType
    Inherits clsLoadType_Base
    Protected Overrides Sub InitLista()
        Lista.Clear()
        Lista.Add(enumStandard.eDeadweight, New clsLoadTypeRow("Deadweight", "J"))
        Lista.Add(enumStandard.eSurfacing, New clsLoadTypeRow("Surfacing", "J"))
        Lista.Add(enumStandard.eEartpressure, New clsLoadTypeRow("Eartpressure", "J"))
        Lista.Add(enumStandard.eSurcharge, New clsLoadTypeRow("Surcharge", "J"))
        Lista.Add(enumStandard.eTraffic_1, New clsLoadTypeRow("Traffic_1", "J"))
        Lista.Add(enumStandard.eTraffic_2, New clsLoadTypeRow("Traffic_2", "J"))
    End Sub

    Public Enum enumStandard
        eDeadweight = 0
        eSurfacing = 1
        eEartpressure = 2
        eSurcharge = 3
        eTraffic_1 = 4
        eTraffic_2 = 5
    End Enum

    Public Overrides ReadOnly Property Farg As enumFarg
        Get
            ' Only eSurcharge is brown; every other type, deadweight included, is black.
            Select Case Me.Typ
                Case clsLoadType.enumStandard.eDeadweight
                    Return enumFarg.eBlack
                Case clsLoadType.enumStandard.eSurcharge
                    Return enumFarg.eBrown
                Case Else
                    Return enumFarg.eBlack
            End Select
        End Get
    End Property

    Public ReadOnly Property bSnowLoad As Boolean
        Get
            Return False
        End Get
    End Property


End Class
