' Entry point that allows a single running instance. A named system mutex is tried without
' waiting, and only the process that gets it runs FormMain; other processes show a message and
' exit.
Imports System.Threading
Module Program
    <STAThread()> _
    Sub Main()
        Dim mutex As Mutex
        Dim mutexName As String = "MyApplicationNameScrewSet"
        Dim hasHandle As Boolean = False

        mutex = New Mutex(False, mutexName)
        Try
            Try
                hasHandle = mutex.WaitOne(0, False)
            Catch ex As AbandonedMutexException
                ' An abandoned mutex still passes ownership to this thread, so it counts as
                ' acquired.
                hasHandle = True
            End Try
            If hasHandle = False Then
                MessageBox.Show("多重起動はできません。")
            Else
                Application.EnableVisualStyles()
                Application.SetCompatibleTextRenderingDefault(False)
                Application.Run(New FormMain)
            End If

        Finally
            ' Releases only when owned, since ReleaseMutex from a thread that does not own the
            ' mutex throws.
            If hasHandle Then
                mutex.ReleaseMutex()
            End If
            mutex.Close()
        End Try
    End Sub
End Module
