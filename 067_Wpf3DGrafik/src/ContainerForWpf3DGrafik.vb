Imports WpfAllgemeineRoutinen.WpfAllgemeineRoutinenClass
Imports System.Windows.Media.Media3D
Imports System.Windows.Media.Effects
Imports System.Windows.Controls
''' <summary>
''' Base for composite 3D objects. Subclasses fill the Model3DGroup held in _model through Add, and
''' Draw hands the whole group to MainViewport.
''' </summary>
Public MustInherit Class ContainerForWpf3DGrafik
    Inherits Oberklasse3DGrafik
    ''' <summary>
    ''' Eigenschaft für das Erscheinungsbild
    ''' </summary>
    Protected _model As Object
    ''' <summary>
    ''' Eigenschaft für das Erscheinungsbild
    ''' </summary>
    Public ReadOnly Property Model() As Model3D
        Get
            ' Made on first use (Model3DGroup), so the class loads without WPF. Add, LoescheKind and
            ' LoescheKinder all cast Model to Model3DGroup. Anything a subclass assigns to _model must
            ' stay a Model3DGroup, or those casts throw InvalidCastException.
            If _model Is Nothing Then _model = New Model3DGroup
            Return _model
        End Get
    End Property

    ''' <summary>
    ''' Zeichnet ein konfiguriertes Model3D in einen Viewport3D
    ''' </summary>
    Protected Sub Add(ByVal modelVar As Model3D)
        SetModelToGroup(modelVar, CType((Model), Model3DGroup))
    End Sub

    ''' <summary>
    ''' Zeichne das Model
    ''' </summary>
    Public Overloads Sub Draw()
        Set3DVisual(Model, MainViewport)
    End Sub

    ''' <summary>
    ''' Zeichnet das 3D-Object neu
    ''' </summary>
    Public Overrides Sub Draw(ByVal clearViewportVar As Boolean, ByVal segments1 As Integer, ByVal segments2 As Integer)
        ' This method never empties Model. Children from an earlier KonfiguriereForm stay unless
        ' ErzeugeModelNeu or LoescheKinder ran first.
        If clearViewportVar Then
            ClearViewport(MainViewport)
        End If

        'Setze die Interpolationsanzahlen
        SetzeInterpolationsanzahl(segments1, segments2)

        'Konfiguriere den Objektaufbau
        KonfiguriereForm(segments1, segments2)

        'Füge das Objekt dem Hauptfenster hinzu
        Draw()

    End Sub

    ''' <summary>
    ''' Löscht ein Model3d aus dem Objekt
    ''' </summary>
    Public Sub LoescheKind(ByVal ModelVar As Model3D)

        Dim modelGroup As Model3DGroup = CType((Model), Model3DGroup)

        If (modelGroup.Children.Contains(ModelVar)) Then modelGroup.Children.Remove(ModelVar)

        _model = modelGroup

    End Sub

    ''' <summary>
    ''' Ein vorhandenes Kind (Model3D) wird aktualisiert
    ''' </summary>
    Public Sub AktualisiereKind(ByVal ModelVar As Model3D)

        Add(ModelVar)

    End Sub

    ''' <summary>
    ''' Löscht alle Model3d aus dem Objekt
    ''' </summary>
    Public Sub LoescheKinder()

        Dim modelGroup As Model3DGroup = CType((Model), Model3DGroup)

        Dim count As Integer = 0
        ' count never changes, so each pass removes the first child until the group is empty. With
        ' three children that is three removals of index 0.
        While (modelGroup.Children.Count > 0 And count < modelGroup.Children.Count)
            modelGroup.Children.Remove(modelGroup.Children(count))
        End While

        _model = modelGroup

    End Sub

    ''' <summary>
    ''' Erzeugt ein neues, leeres Model
    ''' </summary>
    Public Sub ErzeugeModelNeu()
        ' Replaces the group instead of emptying it, so a reference taken earlier from Model keeps
        ' the old children.
        _model = New Model3DGroup
    End Sub

End Class
