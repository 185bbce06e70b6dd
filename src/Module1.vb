Module Module1
    Public Datos(480, 15) As String, Completo, I, NroCedulas, DosPuntos As Integer,
        Captura As Boolean
    Public Texto, DocId, Nombres, Apellidos, Dpto, Muni, NomPto, DirPto As String
    Public Pin, PinBloque, PinSala, PinEquipo, PinLocal, PinDocId, PinTurno, PinID As String
    Public Metodo As Integer

    Public Sub KillCMD()
        RunCommandCom("TASKKILL /IM cmd.exe /f && exit")
    End Sub
    Public Sub RunCommandCom(command As String, Optional arguments As String = "", Optional permanent As Boolean = True)
        Dim p As Process = New Process()
        Dim pi As ProcessStartInfo = New ProcessStartInfo()
        pi.Arguments = " " + If(permanent = True, "/K", "/C") + " " + command + " " + arguments
        pi.FileName = "C:\WINDOWS\system32\cmd.exe"
        p.StartInfo = pi
        p.Start()
        p.Close()
    End Sub

    Public Sub EliminarTemporales()
        Process.Start("rundll32.exe", "InetCpl.cpl,ClearMyTracksByProcess 8")
        Process.Start("rundll32.exe", "InetCpl.cpl,ClearMyTracksByProcess 4351")

    End Sub
    Public Function ArchvosIdentico(Archivo1, ByRef MD5Archivo1) As Boolean
        ArchvosIdentico = False
        If (My.Computer.FileSystem.FileExists(Archivo1)) Then
            Dim MD5 As System.Security.Cryptography.MD5CryptoServiceProvider = New System.Security.Cryptography.MD5CryptoServiceProvider
            Dim fs As System.IO.FileStream = New System.IO.FileStream(Archivo1, System.IO.FileMode.Open, System.IO.FileAccess.Read, System.IO.FileShare.Read, 8192)

            MD5.ComputeHash(fs)
            fs.Close()

            Dim fso = CreateObject("Scripting.FileSystemObject")
            Dim file = fso.GetFile(Archivo1)
            Dim hash = MD5.Hash


            Dim sb As System.Text.StringBuilder = New System.Text.StringBuilder()

            Dim value As Byte
            For Each value In hash

                sb.Append(String.Format("{0:X2}", value))

            Next value

            Dim textoHash As String = sb.ToString

            If textoHash = MD5Archivo1 Then
                ArchvosIdentico = True
            Else
                ArchvosIdentico = False
            End If
        End If

    End Function
    Public Sub DescargarRust()

        Dim uriAddress As String = "https://escritorios.example/static/configs/rustdesk.exe"
        Dim saveAsFile As String = "rustdesk.exe"


        Using ClienteWeb As New System.Net.WebClient
            If (My.Computer.FileSystem.FileExists(saveAsFile)) Then
                Exit Sub
            Else
                ClienteWeb.DownloadFile(uriAddress, saveAsFile)

            End If

        End Using
    End Sub

End Module
