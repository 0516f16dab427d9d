''' <summary>
''' Keeps a parameter dictionary that an observer hands over and passes value changes back to that
''' observer. addObserver must run first: it stores the observer and the dictionary, and writes
''' starting values for nine keys that must already exist. setPara then writes one value and
''' notifies only the first registered observer, always with the key "z". EC1.observe passes EC1's
''' own dictionary here.
''' </summary>
Public Class Controler
    Implements IObservable
    Private para As Dictionary(Of String, Parameter_Strukt)
    Public observer As List(Of IObserver)
    Sub New()
        observer = New List(Of IObserver)
    End Sub
    Public Sub setPara(ByVal key As String, ByVal val As Single)
        para(key).value = val
        notifyObserver(observer(0))
    End Sub
    Public Sub addObserver(ByRef po As IObserver, ByRef para As System.Collections.Generic.Dictionary(Of String, Parameter_Strukt)) Implements IObservable.addObserver
        Console.WriteLine("addObserver")
        observer.Add(po)
        Me.para = para
        Me.para.Item("z").value = 10
        Me.para.Item("wlz").value = 2
        Me.para.Item("v_b0").value = 23
        Me.para.Item("R").value = 0
        Me.para.Item("slz").value = 2
        Me.para.Item("A").value = 250
        Me.para.Item("Typ").value = 2
        Me.para.Item("alpha1").value = 5
        Me.para.Item("alpha2").value = 30
    End Sub
    Public Sub deleteObserver(ByRef po As IObserver) Implements IObservable.deleteObserver
    End Sub
    Public Sub notifyObserver(ByRef po As IObserver) Implements IObservable.notifyObserver
        Console.WriteLine("notify " + po.ToString)
        po.update("z")
    End Sub
End Class
