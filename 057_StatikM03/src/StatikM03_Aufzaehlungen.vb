''' <summary>
''' Fastener groups as VM_Grp holds them (4 nails, 5 screws, 6 staples).
''' </summary>
Public Enum VM_Gruppen
    VM_Nagel = 4
    VM_Schraube = 5
    VM_Klammer = 6
End Enum

''' <summary>
''' Material groups as MaterialManagement.MaterialIndex (IndexMatGrp) holds them, numbered as
''' the DIN checks of StatikM03_Berechnung group the same materials (check_RandbdingungenSchraubeOK,
''' the screw exclusion of 8, 14 and 22) and as the M01 output labels 0 and 11.
''' </summary>
Public Enum HolzFeuchteKlassen
    Nadelholz = 0
    Brettschichtholz = 1
    Laubholz = 2
    NadelLaubHoelzer = 3
    Sonstige_Sperrholzer = 4
    Gipskarton_Platte_GKP = 5
    Buchensperrholz = 6
    Sperrholz = 7
    Stahlundichtung = 8
    FermacellFused_Gipsfaserplatte = 9
    Spanplatte_P4_P5 = 10
    OSB_Platte = 11
    FunierschichtholzLVL = 12
    Balkenschichtholz = 13
    Stahlblech = 14
    STA_K_Press_Masse = 15
    Porenbeton = 16
    FaserHartE = 17
    FaserHartD = 18
    StrangPresse = 19
    Sperrholz_Birke = 20
    Gipsfaser_Platte = 21
    Stahlmaterial = 22
End Enum
