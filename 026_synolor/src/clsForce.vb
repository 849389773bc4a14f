Public Class clsForce

    ''' <summary>
    ''' Values start at 0 in the order shown; typ is a Short and is not typed as this enum.
    ''' </summary>
    Public Enum enumForceType
        Punktkraft
        Punktmoment
        Jamtutbredd
        Trapets
    End Enum
    Public Property riktn As Object 'vektor std(typ, hogkant, komponent-3)
    Public Property typ As Short '1 = punktmoment, 2 = punktkraft, 3 = jämt utbr, 4 trapets
    Public Property hoger As Object 'andra hörnet på last eller ändpunkt på kraft
    Public Property vanster As Object 'första hörnet på last eller startpunkt på kraft
    Public Property loadtype As Object 'lasttyp
    Public Property text As String

#Region "enums"
    Public Enum enumRiktn
        eGravitation
        eZ_riktning
        eX_riktning
        eVinkelrätRiktn
        eParrallell
    End Enum
#End Region

End Class
