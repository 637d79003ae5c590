''' <summary>
''' Sets up what the control center sets up after its licence check and runs its main window, as
''' the technician named on the command line (default Admin); logs out when it is closed.
''' </summary>
Module TryMain

    Sub Main(ByVal args() As String)
        Behind.SetUp(If(args.Length > 0, args(0), "Admin"))
        objFrmMain = New frmMain()
        Application.Run(objFrmMain)
        Behind.CloseMain()
    End Sub

End Module
