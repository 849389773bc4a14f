''' <summary>
''' Members have implicit values 0 through 18 in declaration order, so inserting or reordering
''' members shifts the value of every later one.
''' </summary>
Public Enum enumStangTypLista
    eTaksidaa
    eTaksidab
    eBjalklag
    eVaggsidaa
    eVaggsidab
    ePelarea
    ePelareb
    ePelarec
    ePelared
    ePelaree
    eStanga
    eStangb
    eStangc
    eStangd
    eStange
    eStangf
    eStangg
    eStangh
    eStangi
End Enum
