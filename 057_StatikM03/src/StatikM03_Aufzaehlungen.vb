''' <summary>
''' Fastener groups as VM_Grp holds them (4 nails, 5 screws, 6 staples).
''' </summary>
Public Enum VM_Gruppen
    VM_Nagel = 4
    VM_Schraube = 5
    VM_Klammer = 6
End Enum

''' <summary>
''' Material groups as MaterialManagement.MaterialIndex (IndexMatGrp) holds them. 0 softwood
''' and 11 OSB as the M01 output prints them; 8, 14 and 22 the steel groups that
''' StatikM03_Berechnung rejects screws in.
''' </summary>
Public Enum HolzFeuchteKlassen
    Nadelholz = 0
    NadelLaubHoelzer = 1
    Laubholz = 2
    Brettschichtholz = 3
    Balkenschichtholz = 4
    FunierschichtholzLVL = 5
    Sperrholz = 6
    Buchensperrholz = 7
    Stahlundichtung = 8
    Sperrholz_Birke = 9
    Sonstige_Sperrholzer = 10
    OSB_Platte = 11
    Spanplatte_P4_P5 = 12
    Gipskarton_Platte_GKP = 13
    Stahlblech = 14
    Gipsfaser_Platte = 15
    FermacellFused_Gipsfaserplatte = 16
    STA_K_Press_Masse = 17
    Porenbeton = 18
    FaserHartE = 19
    FaserHartD = 20
    StrangPresse = 21
    Stahlmaterial = 22
End Enum
