' Holds the program's colour settings as Shared members, so every caller reads the same values
' without creating an instance. 2D colours are fields that any code can reassign at run time,
' while the 3D colours always return fixed WPF colours.
Imports System.Windows.Media

''' <summary>
''' 2D colours are System.Drawing Shared writable fields, so any change is seen by every reader;
''' 3D colours are WPF Media, read-only Shared properties, so the class loads where WPF is missing.
''' </summary>
Public Class ColorEinstellungen
    Public Shared MyColorConcrete As System.Drawing.Color = System.Drawing.Color.Gray
    Public Shared MyColorSteel As System.Drawing.Color = System.Drawing.Color.Silver
    Public Shared MyColorTimberGL As System.Drawing.Color = System.Drawing.Color.Brown
    ''' <summary>
    ''' Fields without an initializer hold the default Color value (Nothing) until other code
    ''' assigns them.
    ''' </summary>
    Public Shared MyColorTimberSH As System.Drawing.Color
    Public Shared MyColorTimberHH As System.Drawing.Color
    Public Shared MyColorInsulation As System.Drawing.Color = System.Drawing.Color.Black
    Public Shared MyColorTimberSchalung As System.Drawing.Color = System.Drawing.Color.BurlyWood
    Public Shared MyColorTimberVSH As System.Drawing.Color
    Public Shared MyColorTimberVHH As System.Drawing.Color
    ''' <summary>
    ''' The three-argument FromArgb sets alpha to 255, giving opaque black, but it does not compare
    ''' equal to Color.Black, because a named colour's equality check also compares its name.
    ''' </summary>
    Public Shared MyColorBlack As System.Drawing.Color = System.Drawing.Color.FromArgb(0, 0, 0)
    Public Shared MyColorHighlight As System.Drawing.Color = System.Drawing.Color.FromArgb(255, 0, 0)
    Public Shared ActivatedButtonColor As System.Drawing.Color
    Public Shared MovingButtonColor As System.Drawing.Color

    ''' <summary>
    ''' Color here is a structure, so callers get a copy and changing it cannot alter the shared
    ''' setting.
    ''' </summary>
    Public Shared ReadOnly Property MyColorTimberSH_3D As System.Windows.Media.Color
        Get
            Return System.Windows.Media.Colors.Chocolate
        End Get
    End Property
    ''' <summary>
    ''' Returns the same Chocolate as the SH variant.
    ''' </summary>
    Public Shared ReadOnly Property MyColorTimberHH_3D As System.Windows.Media.Color
        Get
            Return System.Windows.Media.Colors.Chocolate
        End Get
    End Property
    Public Shared ReadOnly Property MyColorBlack_3D As System.Windows.Media.Color
        Get
            Return System.Windows.Media.Colors.Black
        End Get
    End Property
    Public Shared ReadOnly Property MyColorHighlight_3D As System.Windows.Media.Color
        Get
            Return System.Windows.Media.Colors.Red
        End Get
    End Property
    ''' <summary>
    ''' Matches the Silver of MyColorSteel.
    ''' </summary>
    Public Shared ReadOnly Property MyColorSilber_3D As System.Windows.Media.Color
        Get
            Return System.Windows.Media.Colors.Silver
        End Get
    End Property

End Class
