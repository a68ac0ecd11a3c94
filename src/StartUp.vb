' A single-instance entry point in which a named system mutex decides whether this process runs
' Form1 on an STA thread or exits at once.
Imports System.Threading

Module StartUp
    <STAThread()> _
        Sub Main()
        Dim appMutex As Mutex
        Dim newInstanceCreated As Boolean
        Dim appGUID As String = "3af65962-66bf-4135-bc5a-b0f989d8e665"

        ' newInstanceCreated is False when another process already holds a mutex with this name.
        appMutex = New Mutex(True, appGUID, newInstanceCreated)
        Try
            If Not newInstanceCreated Then Return

            Application.Run(New Form1())
        Finally
            appMutex.Close()
        End Try
    End Sub
End Module
