''' <summary>
''' Schnittstelle der HBV-Berechnung zu ihrem Controler: Modell, Lastfaktoren, Lastursprünge,
''' Lasten und Regeln werden in dieser Reihenfolge an den Controler übergeben.
''' </summary>
Public Interface HBVIface
    Sub registerControler(ByRef contr As HBVControler)
    Sub setLoadandSystem()
    Sub setLoadfac()
    Sub setOrigins()
    Sub setLoads()
    Sub setRules()
End Interface

''' <summary>
''' Öffentlicher Controler der HBV-Berechnung: hält das Lasten-Bean (Lastfälle, Ursprünge, Regeln,
''' Kombinationsmatrix) und das System-Bean (Stabwerk, Lastfälle, Ergebnismatrizen).
''' </summary>
Public Class HBVControler
    Public LBean As New Lastenmanagement.LoadBean(0)
    Public SSBean As New FiniteElementeMethode.SystemSessionBean(0)

    ''' <summary>
    ''' Bildet die Lastfallkombinationen (LBean.getPerm) und rechnet das Stabwerk für jeden Lastfall
    ''' aus SSBean.getLoads; die Ergebnismatrix jedes Lastfalls kommt in SSBean.getErgList.
    ''' </summary>
    Public Sub Solution()
        Dim lm As New Lastenmanagement.Controler(0, "HBV")
        lm.SetLoadBean(LBean)
        lm.SetSessionBean(SSBean)
        lm.startLoadManager()

        Dim sys As FiniteElementeMethode.System = Nothing
        For Each lf As List(Of FiniteElementeMethode.Load) In SSBean.getLoads
            If sys Is Nothing Then
                sys = New FiniteElementeMethode.System(SSBean.getNodes, SSBean.getElements, lf, SSBean.getBc, SSBean.getJoints)
            Else
                sys.addLoadsandCompute(lf)
            End If
            SSBean.getStressResultants()
            SSBean.setResults(SSBean.results_to_matrix())
        Next
        lm.setErgListe(SSBean.getErgList)
    End Sub
End Class
