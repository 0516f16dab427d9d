' A TextBox subclass that carries per-field input settings alongside its text: a display label,
' group index, format string, input type code, required flag, name of a linked field, a numeric
' range with inclusive flags for each end, a default value and an error number. Each property
' simply stores and returns its own backing field with no checks or side effects, so setting them
' never changes the box's Text or behaviour by itself.
Partial Public Class MyTextBox
    Inherits TextBox
    ''' <summary>
    ''' The String fields stay Nothing until assigned, so readers of these properties should expect
    ''' Nothing on an unconfigured control.
    ''' </summary>
    Private _DiplayText As String
    Private _GrpIndex As Integer
    Private _Format As String
    ''' <summary>
    ''' An integer code whose meaning is not defined here; it is 0 when never set.
    ''' </summary>
    Private _InputTyp As Integer
    Private _MustInput As Boolean
    Private _Linked As String    'Name des verknüpften Feldes
    ''' <summary>
    ''' Both bounds start at 0.0 and both include flags start False, so until configured the stored
    ''' range is 0 to 0 with neither end marked as included.
    ''' </summary>
    Private _MinDef As Double   'Untere Grenze
    Private _MaxDef As Double   'Obere Grenze
    Private _MinDefInclude As Boolean   'Untere Grenze im Wertebereich
    Private _MaxDefInclude As Boolean   'Obere Grenze im Wertebereich
    Private _DefaultValue As String  'Default Value
    ''' <summary>
    ''' Starts at 0 when never set.
    ''' </summary>
    Private _ErrorNr As Integer   'Wo Error

    Public Property DiplayText() As String
        Get
            Return _DiplayText
        End Get
        Set(ByVal Value As String)
            _DiplayText = Value
        End Set
    End Property
    Public Property GrpIndex() As Integer
        Get
            Return _GrpIndex
        End Get
        Set(ByVal Value As Integer)
            _GrpIndex = Value
        End Set
    End Property
    Public Property Format() As String
        Get
            Return _Format
        End Get
        Set(ByVal Value As String)
            _Format = Value
        End Set
    End Property
    Public Property InputTyp() As Integer
        Get
            Return _InputTyp
        End Get
        Set(ByVal Value As Integer)
            _InputTyp = Value
        End Set
    End Property
    Public Property MustInput() As Boolean
        Get
            Return _MustInput
        End Get
        Set(ByVal Value As Boolean)
            _MustInput = Value
        End Set
    End Property
    Public Property Linked() As String
        Get
            Return _Linked
        End Get
        Set(ByVal Value As String)
            _Linked = Value
        End Set
    End Property
    ''' <summary>
    ''' The setter does not compare against MaxDef, so the bounds can be assigned in either order,
    ''' or even reversed.
    ''' </summary>
    Public Property MinDef() As Double
        Get
            Return _MinDef
        End Get
        Set(ByVal Value As Double)
            _MinDef = Value
        End Set
    End Property
    Public Property MaxDef() As Double
        Get
            Return _MaxDef
        End Get
        Set(ByVal Value As Double)
            _MaxDef = Value
        End Set
    End Property
    Public Property MinDefInclude() As Boolean
        Get
            Return _MinDefInclude
        End Get
        Set(ByVal Value As Boolean)
            _MinDefInclude = Value
        End Set
    End Property
    Public Property MaxDefInclude() As Boolean
        Get
            Return _MaxDefInclude
        End Get
        Set(ByVal Value As Boolean)
            _MaxDefInclude = Value
        End Set
    End Property
    ''' <summary>
    ''' Stored apart from Text; assigning it leaves the current text unchanged.
    ''' </summary>
    Public Property DefaultValue() As String
        Get
            Return _DefaultValue
        End Get
        Set(ByVal Value As String)
            _DefaultValue = Value
        End Set
    End Property
    Public Property ErrorNr() As Integer
        Get
            Return _ErrorNr
        End Get
        Set(ByVal Value As Integer)
            _ErrorNr = Value
        End Set
    End Property
End Class
