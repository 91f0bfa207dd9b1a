''' <summary>
''' Twenty-four implicit values from 0 to 23: twelve names, then the same twelve prefixed with "s",
''' so reordering renumbers them.
''' </summary>
Public Enum VyskaTonu
    c
    cis
    d
    dis
    e
    f
    fis
    g
    gis
    a
    ais
    h
    sc
    scis
    sd
    sdis
    se
    sf
    sfis
    sg
    sgis
    sa
    sais
    sh
End Enum
