Option Explicit On

Partial Public Class VerbindungMitBalkenschuh
    Inherits ContainerForWpf3DGrafik
End Class
