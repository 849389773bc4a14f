' Two members, Xriktning zero and Yriktning one; Option Explicit forces every variable to be
' declared.
Option Explicit On
Public Enum enumStrimleRiktning
    Xriktning
    Yriktning
End Enum
