''' <summary>
''' National variants; eStd is 0, so unset values default to it.
''' </summary>
Public Enum enumEcNad
    eStd
    eSweden_EKS9
    eSweden_EKS10
    eSweden_EKS11

    eSweden_EKS12

    eSweden_BFS2024_6

    eNorway
    eDenmark
End Enum
