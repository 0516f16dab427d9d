' Defines how the parts connect: an observable parameter source that registers observers together
' with a parameter dictionary and notifies them by key, plus separate read-only wind results (cp,
' qp) and snow results (sk, mue, se, Fs).
Imports System.Collections.Generic
Imports System.Array
Public Interface IObservable
    Sub addObserver(ByRef po As IObserver, ByRef para As Dictionary(Of String, Parameter_Strukt))
    Sub deleteObserver(ByRef po As IObserver)
    Sub notifyObserver(ByRef po As IObserver)
End Interface

Public Interface IObserver
    Sub update(ByVal key As String)
End Interface

Public Interface IWind
    Function get_cp() As Dictionary(Of String, Single(,))
    Function get_qp() As Single
End Interface

Public Interface ISchnee
    Function get_sk() As Single
    Function get_mue() As Dictionary(Of String, Single)
    Function get_se() As Single
    Function get_Fs() As Single
End Interface
