''' <summary>
''' Specializes EC1 with its own tables for terrain parameters, the snow loads sk and sad,
''' height-step drift coefficients and the overhang load se, and sets air density to 1.225 at
''' creation. Terrain and zone numbers arrive counted from one and are shifted down before indexing;
''' zone 0 makes sk zero. getSk adds an altitude term when A is above 200, adds 0.2 below 3 degrees
''' or 0.1 up to 5 degrees of alpha1, and calls getSad, so both are refreshed together. Both end up
''' multiplied by ce, which windgeschuetzt sets to 1.25 or 1.0, by ct and by 0.0001.
''' </summary>
Public Class NAD_Fr
    Inherits EC1

    Friend Sub New()
        If Me.debug = True Then Console.WriteLine("new instance of NAD_Fr")
        Me.rho = 1.225

    End Sub

    Protected Overrides Function getGelaendeparameter(ByRef wlz As Integer) As Array
        If Me.debug = True Then Console.WriteLine("Protected Overridable Function getGelaendeparameter(ByRef wlz As Integer) As Array; NAD_Fr")
        Dim gelaende As New List(Of Array)

        'Geländekategorine NAD lt ÖNORM B4012 Tab 6 entsprechend 01,i01,02,I02,03
        '(Achtung NAD geht hier von 0 weg indiziert)
        wlz -= 1
        gelaende.Add(New Single() {0.005, 1})
        gelaende.Add(New Single() {0.05, 2})
        gelaende.Add(New Single() {0.2, 5})
        gelaende.Add(New Single() {0.5, 9})
        gelaende.Add(New Single() {1, 15})


        Return gelaende(wlz)
    End Function


    'Schneelast Sk
    Protected Overrides Sub getSk(ByVal R As Integer, ByVal A As Integer, ByVal Z As Single)
        If Me.debug = True Then Console.WriteLine("Protected Overrides Sub getSk(ByVal R As Integer, ByVal A As Integer, ByVal Z As Single); NAD_Fr")
        Dim skN As New Dictionary(Of Integer, Single)

        skN.Add(0, 0.45)
        skN.Add(1, 0.45)
        skN.Add(2, 0.55)
        skN.Add(3, 0.55)
        skN.Add(4, 0.65)
        skN.Add(5, 0.65)
        skN.Add(6, 0.9)

        Dim ksi As Single
        If Z = 0 Then
            sk = 0
        Else
            sk = skN(Z - 1)
            If A > 200 Then

                If A < 500 Then
                    ksi = A / 1000 - 0.2

                ElseIf A < 1000 Then
                    ksi = (1.5 * A / 1000 - 0.45)

                ElseIf A < 2000 Then
                    ksi = (3.5 * A / 1000 - 2.45)

                End If
                sk += ksi

            End If


            getSad(R, A, Z)

            If para("alpha1").value <= 5 Then
                If para("alpha1").value < 3 Then
                    sk += 0.2
                Else
                    sk += 0.1
                End If
            End If
            sk = ce * ct * sk * 0.0001

        End If
    End Sub


    'sAD
    Protected Overrides Sub getSad(ByVal R As Integer, ByVal A As Integer, ByVal Z As Single)
        If Me.debug = True Then

        End If

        Dim sadN As New Dictionary(Of Integer, Single)

        sadN.Add(0, 0)
        sadN.Add(1, 1)
        sadN.Add(2, 1)
        sadN.Add(3, 1.35)
        sadN.Add(4, 0)
        sadN.Add(5, 1.35)
        sadN.Add(6, 1.8)

        Dim ksi As Single

        sad = sadN(Z - 1)
        If sad > 0 Then
            If A > 200 Then
                If A < 500 Then
                    ksi = (1.5 * A / 1000 - 0.3)

                ElseIf A < 1000 Then
                    ksi = (3.5 * A / 1000 - 1.3)

                ElseIf A < 2000 Then
                    ksi = (7 * A / 1000 - 4.8)

                End If
                sad += ksi
            End If

        End If
        sad = ce * ct * sad * 0.0001
    End Sub

    Protected Overrides Sub getMue_Hoehensprung(ByVal alpha As Single, ByVal mue_max As Single, ByVal h As Single, ByVal b1 As Single, ByVal b2 As Single)
        If Me.debug = True Then Console.WriteLine("Protected Overrides Sub getMue_Hoehensprung(...); NAD_Fr")

        Dim b_soll As Single = 2


        Dim ls As Single
        Dim a1, mue_min, mue_max1, mw As Single

        mw = (b1 + b2) / 2 / h


        If alpha <= 15 Then
            mue_min = 0
        Else
            mue_min = 0.5 * mue_max
        End If

        If mw > (b_soll * h / sk) Then
            mw = (b_soll * h / sk)
        End If

        If mw <= 0.8 Then
            mw = 0.8
        ElseIf mw > 2.8 Then
            mw = 2.8
        End If

        a1 = 0.8
        mue_max1 = mue_min + mw

        ls = 2 * h
        If ls < 5 Then
            ls = 5
        End If
        If ls > 15 Then
            ls = 15

        End If

        If b2 < ls Then
            a1 = (mue_max1 - 0.8) / ls * b2 + 0.8
        End If

        mue.Add("mue1i", a1)
        mue.Add("mue4", mue_max1)

    End Sub

    Protected Overrides Sub getSe(ByVal sk As Single, ByVal d As Single)
        If Me.debug = True Then Console.WriteLine("Protected Overrides Sub getSe(ByVal sk As Single, ByVal d As Single); NAD_Fr")
        If para("A").value > 900 Then
            Dim b_max As Single = 3
            Dim b_e As Single = 3 / d

            If b_e > (d * b_max) Then
                b_e = d * b_max
            End If
            se = b_e / b_max * sk ^ 2
        Else
            se = 0
        End If

    End Sub

    Public Sub windgeschuetzt(ByVal ce As Boolean)
        If Me.debug = True Then Console.WriteLine("Public Sub windgeschuetzt(ByVal ce As Boolean); NAD_Fr")

        If ce Then
            Me.ce = 1.25
        Else
            Me.ce = 1.0
        End If

    End Sub

    Public Overrides Sub update(ByVal key As String)
        If Me.debug = True Then Console.WriteLine("Public Overrides Sub update(ByVal key As String); NAD_Fr")

        MyBase.update(key)
    End Sub
End Class
