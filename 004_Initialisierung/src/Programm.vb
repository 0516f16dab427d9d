''' <summary>
''' Start of the main program: runs the start-up sequence with the path of the executable and
''' then the message loop, which frm_MainMDI ends with Application.Exit when it closes.
''' </summary>
Module Programm
    <STAThread>
    Sub Main()
        Dim FormInitialisierungObj As New FormInitialisierungClass
        FormInitialisierungObj.InitialisiereProject(Application.ExecutablePath)
        Application.Run()
    End Sub
End Module
