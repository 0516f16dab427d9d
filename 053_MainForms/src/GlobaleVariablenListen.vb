Namespace Global.GlobaleVariablen
    ''' <summary>
    ''' Index into frm_Modul10's ListeAnschlussVM: the list of one-part and of two-part members.
    ''' </summary>
    Public Enum ListeVM
        einteilig = 0
        zweiteilig = 1
    End Enum

    ''' <summary>
    ''' dd_VM.SelectedIndex of the connection type; the last entry (no fastener) stands for
    ''' position 1, as in frm_Modul10_SOLLAVO.
    ''' </summary>
    Public Enum ListeAnschlußVM
        pos1 = 0
        noVM = 4
    End Enum
End Namespace
