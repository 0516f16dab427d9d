' Converts a project database from the template version it was built with to the current template
' version. Both version strings are read, each as "V-" + FIRM + "-" + suffix, and nothing happens
' when they match. Otherwise the mapping table Tab_KonvertPosData in the program database says,
' per table, which old field feeds which new field. The project file is backed up and overwritten
' with an empty template, and every row from the backup is re-inserted under its new field names.
' DBCom must be assigned first, because its setter fills FIRM and MyPath, and the XML variants
' need ProjektDateiLesenObj.
Imports StructurenDefinieren.SructurenDefInterface
Imports MyDBCom.DBCommands
Imports ProjektDateiLesenSchreibenMitXml

Public Class VersionsKonverterClass

    Private _DBCom As MyDBCom.DBCommands
    Private _FIRM As String
    Private _MyPath As String
    Private _ProjektDateiLesenObj As ProjektDateiLesen

    Property DBCom() As MyDBCom.DBCommands
        Get
            Return _DBCom
        End Get
        Set(ByVal value As MyDBCom.DBCommands)
            _DBCom = value
            ' FIRM and MyPath are read from the DBCommands object once, at assignment time, and
            ' cached in the fields.
            _FIRM = DBCom.FIRM
            _MyPath = DBCom.MyPath
        End Set
    End Property

    ReadOnly Property FIRM() As String
        Get
            Return _FIRM
        End Get
    End Property

    ReadOnly Property MyPath() As String
        Get
            Return _MyPath
        End Get
    End Property

    Property ProjektDateiLesenObj() As ProjektDateiLesen
        Get
            Return _ProjektDateiLesenObj
        End Get
        Set(ByVal value As ProjektDateiLesen)
            _ProjektDateiLesenObj = value
        End Set
    End Property

    ''' <summary>
    ''' Two layouts are recognised. With more than two columns, the properties are stored as columns
    ''' of one row, and a fixed legacy suffix is returned. Otherwise properties are key/value rows,
    ''' and the suffix is Wert of the TemplateVersion row, so FIRM "X" with Wert "5" gives "V-X-5".
    ''' Rows(0) throws if that row is absent.
    ''' </summary>
    Public Function get_ProjectTemplateVersion() As String
        Dim _DataTable As DataTable
        Dim _SqlString As String
        _SqlString = "SELECT * FROM Tab_ProjektEigenschaften"
        _DataTable = getDataTableFromDB(_SqlString, DBCom.ConProjectDB())
        If _DataTable.Columns.Count > 2 Then
            Return "V-" + FIRM() + "-30-07-2007"
        End If
        _SqlString = "SELECT * FROM Tab_ProjektEigenschaften WHERE ProjektEigenschaft='TemplateVersion'"
        _DataTable = getDataTableFromDB(_SqlString, DBCom.ConProjectDB())
        Return "V-" + FIRM() + "-" & _DataTable.Rows(0).Item("Wert")
    End Function

    ''' <summary>
    ''' Reads the same key from the template database rather than the project, giving the target
    ''' version of the conversion.
    ''' </summary>
    Private Function get_CurrentTemplateVersion() As String
        Dim _DataTable As DataTable
        Dim _SqlString As String
        _SqlString = "SELECT * FROM Tab_ProjektEigenschaften WHERE ProjektEigenschaft='TemplateVersion'"
        _DataTable = getDataTableFromDB(_SqlString, DBCom.ConTemplate_DB())
        Return "V-" + FIRM() + "-" & _DataTable.Rows(0).Item("Wert")
    End Function

    ''' <summary>
    ''' CurProject is only read, for file name, directory and project name, even though it is passed
    ''' ByRef.
    ''' </summary>
    Public Sub ProjektInAktuelleVersionKonvertieren(ByRef CurProject As PrivateProjectProperties)
        Dim _OleDbCommand As New OleDb.OleDbCommand
        Dim _StringItemNames, _StringItemValues As String
        Dim Projektversion As String
        Dim Konvertierversion As String
        Projektversion = get_ProjectTemplateVersion()
        Konvertierversion = get_CurrentTemplateVersion()
        ' Equal versions return before any backup or file copy takes place.
        If Projektversion = Konvertierversion Then Exit Sub
        Dim _SqlString As String
        '********************************************************************************************************
        ' Ermitteln der Tabellennamen die konvertiert werden müssen
        '********************************************************************************************************
        _SqlString = "SELECT Tabelle FROM Tab_KonvertPosData WHERE ([" + Projektversion + "]<>'') GROUP BY Tabelle;"
        Dim _DataTabelleName As DataTable
        ' Version strings double as column names in Tab_KonvertPosData. A non-empty cell in the
        ' project version's column marks a field that existed in that version, so grouping yields
        ' each table with at least one field to carry over.
        _DataTabelleName = getDataTableFromDB(_SqlString, DBCom.ConProgrDB())
        '************************************************************************************************************
        ' Backup
        '************************************************************************************************************
        System.IO.File.Copy(CurProject.FileName, CurProject.FileDirectory + "\" + CurProject.ProjectName + ".bak", True)
        ' The original is first copied to <ProjectName>.bak, then the template file_temp.pbdb from
        ' MyPath replaces the project file. The project connection therefore sees the empty
        ' new-version structure. Attributes are reset to Normal so the replaced file is not left
        ' read-only.
        System.IO.File.Copy(MyPath + "file_temp.pbdb", CurProject.FileName, True)
        System.IO.File.SetAttributes(CurProject.FileName, IO.FileAttributes.Normal)
        '********************************************************************************************************
        _OleDbCommand.Connection = DBCom.ConProjectDB
        ' This connection to the .bak file is the source for all old data read below.
        Dim _olConn As New OleDb.OleDbConnection("Data Source=" + CurProject.FileDirectory + "\" + CurProject.ProjectName + ".bak;" + DBCom.DB_PROVIDER)

        'Spezielle Felder bearbeiten:
        If Projektversion = "V-SOLLAVO-30-07-2007" Or Projektversion = "V-TORDETRO-30-07-2007" Or Projektversion = "V-PRIROTO-30-07-2007" Then
            ' For the three legacy version strings, properties sit as columns of a single row and
            ' are moved into the key/value form. A null description becomes "", and a null
            ' creation date becomes today. BearbeitungsDatum is always set to today, and dates are
            ' written as dd.MM.yyyy.
            _SqlString = "SELECT * FROM Tab_ProjektEigenschaften"
            Dim _DataTable As DataTable
            _DataTable = getDataTableFromDB(_SqlString, _olConn)
            DBCom.ProjektEigenschaftSetzen("ProjektName", _DataTable.Rows(0).Item("ProjektName"))
            DBCom.ProjektEigenschaftSetzen("ProjektBeschreibung", IIf(IsDBNull(_DataTable.Rows(0).Item("ProjektBeschreibung")), "", _DataTable.Rows(0).Item("ProjektBeschreibung")))
            Dim ObjDate As Date
            ObjDate = IIf(IsDBNull(_DataTable.Rows(0).Item("ErstellungsDatum")), Today, _DataTable.Rows(0).Item("ErstellungsDatum"))
            DBCom.ProjektEigenschaftSetzen("ErstellungsDatum", ObjDate.ToString("dd.MM.yyyy"))
            DBCom.ProjektEigenschaftSetzen("BearbeitungsDatum", Today.ToString("dd.MM.yyyy"))
        End If

        ' For each table, source rows come from the backup and the field name pairs come from the
        ' program database. Each source row then becomes one INSERT into the new file.
        For Each _Item As DataRow In _DataTabelleName.Rows()
            _SqlString = "SELECT * FROM " & _Item!Tabelle & ";"
            Dim _DataTable As DataTable
            _DataTable = getDataTableFromDB(_SqlString, _olConn)
            _SqlString = "SELECT [" + Konvertierversion + "], [" + Projektversion + "] " + _
                         "FROM Tab_KonvertPosData " + _
                         "WHERE (Tabelle='" & _Item!Tabelle & "' AND [" & Projektversion & "]<>'');"
            Dim _DataNamesTable As DataTable
            _DataNamesTable = getDataTableFromDB(_SqlString, DBCom.ConProgrDB())
            Dim _DataTableOrg As DataTable
            _SqlString = "SELECT * FROM " & _Item!Tabelle & ";"
            _DataTableOrg = getDataTableFromDB(_SqlString, DBCom.ConProjectDB())
            For Each _ItemSource As DataRow In _DataTable.Rows()
                _StringItemNames = ""
                _StringItemValues = ""
                ' Names and values are appended in the same order, so the n-th column in the list
                ' receives the n-th value.
                For Each ItemDest As DataRow In _DataNamesTable.Rows()
                    If _StringItemNames <> "" Then
                        _StringItemNames &= ", "
                        _StringItemValues &= ", "
                    End If
                    ' The destination column takes its name from the current-version cell, while
                    ' the value is looked up in the source row under the old-version name.
                    _StringItemNames &= "[" & ItemDest.Item(Konvertierversion) & "]"
                    'Wen NULL-Werte auftreten:
                    If IsDBNull(_ItemSource.Item(ItemDest.Item(Projektversion))) Then
                        ' NULL is written as a NULL literal.
                        _StringItemValues &= "NULL"
                    Else
                        ' Booleans become the SQL literals FALSE or TRUE by comparing the value
                        ' with 0.
                        If TypeOf (_ItemSource.Item(ItemDest.Item(Projektversion))) Is Boolean Then
                            If _ItemSource.Item(ItemDest.Item(Projektversion)) = 0 Then
                                _StringItemValues &= "FALSE"
                            Else
                                _StringItemValues &= "TRUE"
                            End If
                        ElseIf TypeOf (_ItemSource.Item(ItemDest.Item(Projektversion))) Is Integer Then
                            ' Numeric types are appended unquoted; integer types through implicit
                            ' string conversion, floating types in the invariant culture.
                            _StringItemValues &= _ItemSource.Item(ItemDest.Item(Projektversion))
                        ElseIf TypeOf (_ItemSource.Item(ItemDest.Item(Projektversion))) Is Short Then
                            _StringItemValues &= _ItemSource.Item(ItemDest.Item(Projektversion))
                        ElseIf TypeOf (_ItemSource.Item(ItemDest.Item(Projektversion))) Is Double Then
                            _StringItemValues &= CDbl(_ItemSource.Item(ItemDest.Item(Projektversion))).ToString(System.Globalization.CultureInfo.InvariantCulture)
                        ElseIf TypeOf (_ItemSource.Item(ItemDest.Item(Projektversion))) Is Single Then
                            _StringItemValues &= CSng(_ItemSource.Item(ItemDest.Item(Projektversion))).ToString(System.Globalization.CultureInfo.InvariantCulture)
                        Else
                            ' Every other type, such as strings and dates, is converted with CStr
                            ' and quoted, with embedded single quotes doubled, so O'Brien becomes
                            ' 'O''Brien'.
                            _StringItemValues &= "'" & Replace(CStr(_ItemSource.Item(ItemDest.Item(Projektversion))), "'", "''") & "'"
                        End If
                    End If
                Next ItemDest
                ' For table T with mapped names [A], [B] and values 1, 'x', the command is INSERT
                ' INTO T ([A], [B]) VALUES (1, 'x');
                _OleDbCommand.CommandText = "INSERT INTO " & _Item.Item("Tabelle") & " (" & _StringItemNames & ") VALUES (" & _StringItemValues & ");"
                ' The connection is opened and closed per row, and Finally closes it even when the
                ' insert throws. The exception then leaves the method with the .bak copy still on
                ' disk.
                DBCom.ConProjectDB.Open()
                Try
                    _OleDbCommand.ExecuteNonQuery()
                Finally
                    DBCom.ConProjectDB.Close()
                End Try
            Next _ItemSource
        Next _Item
    End Sub

    ''' <summary>
    ''' The XML variants take their suffix from ProjektDateiLesenObj instead of a database, so that
    ''' property must be set before calling them.
    ''' </summary>
    Public Function get_ProjectTemplateVersionMitXML() As String
        Return ("V-" + FIRM() + "-") & (ProjektDateiLesenObj.getProjektTemplateVersion())
    End Function

    Public Function get_CurrentVersionMitXML() As String
        Return ("V-" + FIRM() + "-") & (ProjektDateiLesenObj.getProjektVersion())
    End Function
End Class
