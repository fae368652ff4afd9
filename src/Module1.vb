Imports System.Math

Module Module1
    ''' <summary>
    ''' One piece of an outline. Tvar 9 pieces are arcs of radius R around (Xs, Ys) from (X1, Y1) to
    ''' (X2, Y2). Line pieces use only the end points.
    ''' </summary>
    Structure Usek
        Dim I As Integer 'index v obvodu
        Dim Tvar As Integer '1 = usečka, 9 = oblouk
        Dim Poloha As Integer 'vztah ke stěně 0 = na stěně, 1 = střed vlevo, 2 = střed vpravo
        Dim X1 As Single 'počáteční bod x
        Dim Y1 As Single 'počáteční bod y
        Dim X2 As Single 'koncový bod x
        Dim Y2 As Single 'koncový bod y
        Dim R As Single 'poloměr, je-li na stěně
        Dim Xs As Single 'střed kružnice x je-li na stěně
        Dim Ys As Single 'střed kružnice y je-li na stěně
        Dim Uk As Single 'úhel oblouku v radiánech
        Dim Pl As Single 'plocha trojúhelníku
        Dim ukon As Boolean 'Pl přičíst (True), nebo odečíst (False)
    End Structure

    ''' <summary>
    ''' Floor plan input. Which Px fields are read depends on TypP, and Hp1 is the height whose
    ''' triple gives the inner outline radius.
    ''' </summary>
    Structure Bod
        Dim Px01 As Single
        Dim Px02 As Single
        Dim Px03 As Single
        Dim Px04 As Single
        Dim Px05 As Single
        Dim Px06 As Single
        Dim Px07 As Single
        Dim Px08 As Single
        Dim Px09 As Single
        Dim Px10 As Single
        Dim Px11 As Single
        Dim Px12 As Single
        Dim Px13 As Single
        Dim Px14 As Single
        Dim Px15 As Single
        Dim Px16 As Single
        Dim Py01 As Single
        Dim Py02 As Single
        Dim Py03 As Single
        Dim Py04 As Single
        Dim Py05 As Single
        Dim Py06 As Single
        Dim Py07 As Single
        Dim Py08 As Single
        Dim Py09 As Single
        Dim Py10 As Single
        Dim Py11 As Single
        Dim Py12 As Single
        Dim Py13 As Single
        Dim Py14 As Single
        Dim Py15 As Single
        Dim Py16 As Single
        Dim Hp1 As Single
        Dim Hp2 As Single
        Dim Hp3 As Single
        Dim Hp4 As Single
        Dim Tfs As Single
        Dim Tfk As Single
        Dim TypP As Integer '1 = obdélník, 2 = L, 3 = H, 4 = T, 5 = kříž, 6 = U
        Dim Zkusebni As Boolean
        Dim Zkusebni_Typ As Integer
    End Structure

    Structure UsekPot
        Dim I As Integer 'index cesty
        Dim J As Integer 'index bodu
        Dim J1 As Integer 'index bodu rozdělení
        Dim X As Single 'bod x
        Dim Y As Single 'bod y
        Dim Xv As Single 'bod x vnitřní hrana (pouze jedná-li se o poloměr)
        Dim Yv As Single 'bod y vnitřní hrana (pouze jedná-li se o poloměr)
        Dim Xs As Single 'střed kružnice x je-li na stěně
        Dim Ys As Single 'střed kružnice y je-li na stěně
        Dim R As Single '= 0 úsek, <> 0 poloměr
        Dim Stred_na_stene As Boolean '= true střed kružnice na stěně, false střed kružnice na ose cesty
        Dim Xv1 As Single
        Dim Yv1 As Single
        Dim Xv2 As Single
        Dim Yv2 As Single
        Dim Is1 As Single
        Dim Js1 As Single
        Dim Kz As Boolean
        Dim Konec As Boolean
    End Structure

    ''' <summary>
    ''' Obvod is scratch space that each shape routine rebuilds. OblastP and OblastN hold the copies
    ''' for the 3 * Hp1 and 250 distances.
    ''' </summary>
    Public Pudorys As Bod
    Public Obvod() As Usek
    Public OblastP(), OblastN() As Usek
    ''' <summary>
    ''' N_o is the piece count of the current shape. Pieces sit at indexes 1 to N_o, and entries 0
    ''' and N_o + 1 are never filled.
    ''' </summary>
    Public N_o, N_p, N_n, N_mx, N_my As Integer
    Public Z_Strecha As Boolean
    Public Z_pudorys As Boolean 'půdorys zadán
    Public Sb_PL_mP, Sb_PL_mN As Single
    Public Dmin, Dmax As Single
End Module
