''' <summary>
''' State shared by the activation and renewal windows and read by clsRegistrazioneImportaCorrispettiviXML
''' once the window is left.
''' </summary>
Module basRegistrazione
    ''' <summary>
    ''' True once the window shown by ControlloAttivazione has finished.
    ''' </summary>
    Public Uscita As Boolean = False
    ''' <summary>
    ''' True when the user left the window with Esci or by buying: the program is to end unless
    ''' LicenzaCorretta says otherwise.
    ''' </summary>
    Public StoUscendo As Boolean = False
    ''' <summary>
    ''' True when the licence was found valid, or the renewal window let the user go on.
    ''' </summary>
    Public LicenzaCorretta As Boolean = False
    ''' <summary>
    ''' Days to the licence expiry, negative when it has expired. frmRinnovo shows it.
    ''' </summary>
    Public GiorniRinnovo As Integer = 0

    ''' <summary>
    ''' Opens a file or a link with the program the desktop associates with it.
    ''' </summary>
    Public Sub ApriLink(ByVal ILink As String)
        Dim myprog As New System.Diagnostics.Process

        Try
            myprog.StartInfo.FileName = ILink
            myprog.StartInfo.Arguments = ""
            myprog.StartInfo.UseShellExecute = True
            myprog.Start()
        Catch ex As Exception
            ' Where the system does not open it by itself (Mono on Linux), the desktop's opener is
            ' asked. An exception there is not caught here.
            myprog.StartInfo.FileName = "xdg-open"
            myprog.StartInfo.Arguments = """" & ILink & """"
            myprog.Start()
        End Try
    End Sub
End Module
