''' <summary>
''' Looks up, for a firm code, the connection settings for that firm's databases: a password and a
''' name for the VM database, and the name of a structure database. All three functions recognise
''' the same eleven codes, so a firm added to one must also be added to the other two to keep them
''' consistent. Each function is a plain lookup with no shared state. Any code not listed, including
''' Nothing, falls through to Case Else and returns an empty string, which is the only sign that a
''' code is unknown.
''' </summary>
Public Class IdentifyFirm
    ''' <summary>
    ''' EKS, TORDETRO, FINNFOREST and FINNFORESTMERK all return the same password, while each of the
    ''' other seven firms has its own.
    ''' </summary>
    Public Function get_PasswordVMDB(ByVal Firm As String) As String
        Select Case Firm
            Case "EKS"
                Return "<VMDB_PASSWORD_1>"
            Case "SOLLAVO"
                Return "<VMDB_PASSWORD_2>"
            Case "TORDETRO"
                Return "<VMDB_PASSWORD_1>"
            Case "FINNFOREST"
                Return "<VMDB_PASSWORD_1>"
            Case "FINNFORESTMERK"
                Return "<VMDB_PASSWORD_1>"
            Case "MELLENIA"
                Return "<VMDB_PASSWORD_3>"
            Case "BERNER"
                Return "<VMDB_PASSWORD_4>"
            Case "GALDETRA"
                Return "<VMDB_PASSWORD_5>"
            Case "UNIFIX"
                Return "<VMDB_PASSWORD_6>"
            Case "PRIROTO"
                Return "<VMDB_PASSWORD_7>"
            Case "ALDENIA"
                Return "<VMDB_PASSWORD_8>"
            Case Else
                Return ""
        End Select
    End Function
    ''' <summary>
    ''' The result pairs with get_PasswordVMDB for the same code. FINNFORESTMERK shares FINNFOREST's
    ''' password but gets its own database, VM14592ffm.
    ''' </summary>
    Public Function get_Name_VMDB(ByVal Firm As String) As String
        Select Case Firm
            Case "EKS"
                Return "VM_W1_0_0"
            Case "SOLLAVO"
                Return "VM_S1_0_0"
            Case "TORDETRO"
                ' TORDETRO and FINNFOREST share this database name, so a rename must change both
                ' cases.
                Return "VM14592w"
            Case "FINNFOREST"
                Return "VM14592w"
            Case "FINNFORESTMERK"
                Return "VM14592ffm"
            Case "MELLENIA"
                Return "VM_B1_0_0"
            Case "BERNER"
                Return "VM_BE_1"
            Case "GALDETRA"
                Return "VM_SH1_0_0"
            Case "UNIFIX"
                Return "VM14592uf"
            Case "PRIROTO"
                Return "VM_H1_0_0"
            Case "ALDENIA"
                Return "VM14592hsk"
            Case Else
                Return ""
        End Select
    End Function
    ''' <summary>
    ''' Structure names are not unique per firm, so this value alone cannot identify the firm.
    ''' FINNFOREST and FINNFORESTMERK still get distinct databases, struc_ff_ and struc_ffm.
    ''' </summary>
    Public Function get_Name_StrucDB(ByVal Firm As String) As String
        Select Case Firm
            ' EKS and GALDETRA both map to struc_db, as TORDETRO and ALDENIA do to struc_dbw.
            Case "EKS"
                Return "struc_db"
            Case "SOLLAVO"
                Return "struc_dbs"
            Case "TORDETRO"
                Return "struc_dbw"
            Case "FINNFOREST"
                Return "struc_ff_"
            Case "FINNFORESTMERK"
                Return "struc_ffm"
            Case "MELLENIA"
                Return "struc_dbb"
            Case "BERNER"
                Return "struc_dbbe"
            Case "GALDETRA"
                Return "struc_db"
            Case "UNIFIX"
                Return "struc_dbuf"
            Case "PRIROTO"
                Return "struc_dbh"
            Case "ALDENIA"
                Return "struc_dbw"
            Case Else
                Return ""
        End Select
    End Function
End Class
