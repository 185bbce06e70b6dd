''' <summary>
''' Walks a user from a time check, through a reservation or PIN check, to a timed remote desktop
''' session. On load, WebBrowser2 opens a time page. Its completion handler works out the current
''' two-hour turn and date, starts Timer1, and then either sends WebBrowser1 to the reservation site
''' (Metodo = 1) or checks the PIN with CompararPIN. Completo counts page completions across both
''' browsers, so each WebBrowser1 step is chosen by how many pages have finished loading; on the
''' seventh load the reservation table is copied through the clipboard into Datos and searched. A
''' matching reservation or a valid PIN leads to ConectarRust, which writes the client
''' configuration, resolves the machine id and launches the connection, while Timer1 counts down the
''' minutes and ends the application when the time runs out.
''' </summary>
Public Class Form1
    ''' <summary>
    ''' F and C are the row and column cursors used while filling Datos; ContAsistidos ends up as
    ''' the number of parsed rows.
    ''' </summary>
    Dim F, C, TextPos, TextPosFin, Verificado, Hora, ContAsistidos, ContReservados, ContIngresados As Integer
    Dim TextoAnt, DatoTmp(25), Texto2, Linea, CodCapcha As String
    Dim EstadoCarga As Boolean
    Dim PosAsistencia, PosReservas, ContadorTiempo As Integer
    Dim Dia, Mes, Ano, Fecha, EstadoReserva As String
    ''' <summary>
    ''' Turn and date parts are kept as strings; HoraIni and HoraTerm hold zero-padded hours such as
    ''' "08" and "10", which are joined into Turno as "08-10".
    ''' </summary>
    Dim DiaSer, MesSer, AnoSer, HoraSer, MinutosSer, Turno, HoraIni, HoraTerm, Bloque, Sala, Equipo, PWIni, PWFin, Password As String
    ''' <summary>
    ''' The fields ending in Ser hold the values derived in WebBrowser2's handler, which
    ''' BuscarReservasRep compares against the table columns.
    ''' </summary>
    Dim TextoHora, HoraServidor, FechaServidor, HoraIniSer, HoraTermsSer, TurnoSer As String
    ''' <summary>
    ''' AnydeskIniciado marks that a connection was launched; while it is True, WebBrowser2's
    ''' handler and CompararPIN return at once and the connect routines skip launching again.
    ''' </summary>
    Dim CopiaInfo, PrimeraVez, AnydeskIniciado As Boolean

    ''' <summary>
    ''' Remaining session length in minutes, set from the reservation end hour or the PIN turn and
    ''' decremented by Timer1_Tick.
    ''' </summary>
    Dim TiempoTermina
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        System.Diagnostics.Process.Start("https://soporte.example/taller-tecnico/")
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click


    End Sub

    Private Sub cmbProblemas_Click_1(sender As Object, e As EventArgs) Handles cmbProblemas.Click
        System.Diagnostics.Process.Start("https://forms.office.com/r/FORM_ID")
    End Sub

    ''' <summary>
    ''' Completo counts finished loads across both browsers; WebBrowser2's handler resets it to 0
    ''' and then increments it to 1, so WebBrowser1's first completion sees 1, its second sees 2,
    ''' and so on.
    ''' </summary>
    Private Sub WebBrowser1_DocumentCompleted(sender As Object, e As WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted

        Label1.Text = Completo

        ' From the sixth load on, the UI thread blocks for four seconds before the page is
        ' handled.
        If Completo > 5 Then System.Threading.Thread.Sleep(4000)

        Select Case Completo

            Case 2
                lblMensaje.Text = "1. Ingrese el usuario y contraseña" & Chr(13) & "2. Dé Clic en el boton Buscar"
                Hora = Hour(Now())

                ' Shows the server date text together with the hour and minutes taken from the
                ' time source.
                lblFechaServidor.Text = HoraServidor & " " & HoraSer & ":" & MinutosSer

            Case 3
                ' The third completion moves the browser to the reservation query page; later
                ' loads come from the user's own navigation there.
                WebBrowser1.Navigate("https://reservas.example/ReservaPractica/reserva/consultarReserva.do")
            Case 6
                lblMensaje.Text = "3. Seleccione la dependencia: " & Chr(13) & Chr(13) & "Sección Centro Docente de Cómputos bloque 14 " & Chr(13) & "y dé clic en el boton Consultar"
                Hora = Hour(Now())
                ' Reservations are two-hour turns starting on even hours, so an odd hour is moved
                ' back: at 15:xx Hora becomes 14, EstadoReserva becomes "a" and Turno becomes
                ' "14-16"; at 8:xx Hora stays 8, EstadoReserva is "n" and Turno is "08-10".
                If Hora Mod 2 = 1 Then
                    Hora = Hora - 1
                    EstadoReserva = "a"
                Else
                    EstadoReserva = "n"
                End If
                If Hora < 10 Then
                    HoraIni = "0" & Hora
                Else
                    HoraIni = Hora
                End If
                If (Hora + 2) < 10 Then
                    HoraTerm = "0" & Hora + 2
                Else
                    HoraTerm = Hora + 2
                End If
                Turno = HoraIni & "-" & HoraTerm


                ' Day and month are strings, so a one-digit value such as 5 is padded to "05",
                ' giving Fecha in dd/mm/yyyy form to match the table's date column.
                Dia = Now.Day
                If Dia.Length = 1 Then
                    Dia = "0" + Dia
                End If
                Mes = Now.Month
                If Mes.Length = 1 Then
                    Mes = "0" + Mes
                End If
                Ano = Now.Year
                Fecha = Dia & "/" & Mes & "/" & Ano
                WebBrowser1.Document.Focus()

            ' On the seventh load the results page is on screen, so its table is captured and
            ' searched straight away.
            Case 7
                If CopiaInfo = True Then
                Else
                End If
                CopiaInfo = True
                CapturarInfo()
                BuscarReservasRep()


            Case 8


        End Select
        ' Incremented after every load, whichever case ran.
        Completo += 1
    End Sub

    Private Sub Form1_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed


    End Sub

    Private Sub Form1_Leave(sender As Object, e As EventArgs) Handles Me.Leave
        ' End stops the whole application once the temporary files step is done.
        Call EliminarTemporales()
        End

    End Sub

    ''' <summary>
    ''' Resets counters and flags before anything loads, then starts the chain by sending
    ''' WebBrowser2 to the time page.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Completo = 0
        ContadorTiempo = 0
        PWIni = "PIN_PREFIJO"
        PWFin = "PIN_SUFIJO"
        CopiaInfo = False
        PrimeraVez = True
        Call EliminarTemporales()
        AnydeskIniciado = False
        ' Bajo Mono las ventanas de los WebBrowser (creadas en su constructor) quedan encima de Opciones
        GroupBox1.SendToBack()
        GroupBox1.BringToFront()


        ' The completion of this page triggers WebBrowser2_DocumentCompleted, which decides the
        ' turn and starts either WebBrowser1 or the PIN check.
        WebBrowser2.Navigate("https://www.worldtimeserver.com/")
        WebBrowser2.ScriptErrorsSuppressed = True
    End Sub

    ''' <summary>
    ''' Copies the whole WebBrowser1 page to the clipboard by sending select-all and copy
    ''' keystrokes, then parses its HTML table into Datos.
    ''' </summary>
    Sub CapturarInfo()
        ' Any runtime error skips to the next statement, so a failed clipboard read leaves values
        ' empty instead of stopping the capture.
        On Error Resume Next
        My.Computer.Clipboard.Clear()
        Texto = ""
        ' The keystrokes reach the browser only while it holds focus; the loop repeats until HTML
        ' data is on the clipboard, so it keeps running for as long as nothing can be copied.
        Do
            WebBrowser1.Document.Focus()
            SendKeys.SendWait("^(a)")
            SendKeys.SendWait("^(c)")
            Texto = My.Computer.Clipboard.GetDataObject.GetData(DataFormats.Html)

            TextoHora = My.Computer.Clipboard.GetDataObject.GetData(DataFormats.Text)
            ' The plain-text copy also yields the three characters after "Hora :", which become
            ' HoraServidor.
            TextPos = InStr(1, TextoHora, "Hora :", vbTextCompare)
            HoraServidor = Trim(Mid(TextoHora, TextPos + 6, 3))
        Loop Until Texto <> ""
        TextPos = 1

        'paginas consultadas
        TextPos = InStr(1, Texto, "registros consultados:", vbTextCompare)
        ' The table is parsed only when the page reports a count of consulted records; otherwise
        ' Datos and ContAsistidos keep their earlier values.
        If TextPos <> 0 Then
            F = 0 : C = 0
            Do While TextPos > 0

                TextPos = InStr(TextPos, Texto, "<TD class=texto", vbTextCompare)
                If TextPos > 0 Then
                    ' Skips the 15 characters of "<TD class=texto" plus its closing bracket, so
                    ' the cell text runs from TextPos to the next "</TD>".
                    TextPos += 16
                Else
                    Exit Do
                End If
                If C = 11 Then
                    TextPos += 11
                End If
                TextPosFin = InStr(TextPos, Texto, "</TD>", vbTextCompare)
                Texto2 = Trim(Mid(Texto, TextPos, TextPosFin - TextPos))
                Datos(F, C) = Texto2
                C += 1
                ' Each row holds nine cells, columns 0 to 8; after the ninth cell the row index
                ' advances and the search resumes at the next "<TR", and if no such tag exists
                ' TextPos becomes 0 and the loop ends.
                If C > 8 Then
                    C = 0
                    F = F + 1
                    TextPos = InStr(TextPos, Texto, "<TR", vbTextCompare)
                Else
                End If
            Loop
            ' F counts the completed nine-cell rows.
            ContAsistidos = F
        Else
        End If

        CopiaInfo = True
    End Sub
    ''' <summary>
    ''' Finds the caller's current reservation in Datos and, from consecutive bookings of the same
    ''' machine, the hour the session ends, then connects or reports that nothing was found.
    ''' </summary>
    Sub BuscarReservasRep()

        Hora = Hour(Now())
        If Hora Mod 2 = 1 Then
            Hora = Hora - 1
            EstadoReserva = "a"
        Else
            EstadoReserva = "n"
        End If

        If (Hora + 2) < 10 Then
            HoraTerm = "0" & Hora + 2
        Else
            HoraTerm = Hora + 2
        End If

        If Hora < 10 Then
            HoraIni = "0" & Hora
        Else
            HoraIni = Hora
        End If

        Turno = HoraIni & "-" & HoraTerm

        Dia = Now.Day
        If Dia.Length = 1 Then
            Dia = "0" + Dia
        End If
        Mes = Now.Month
        If Mes.Length = 1 Then
            Mes = "0" + Mes
        End If
        Ano = Now.Year
        Fecha = Dia & "/" & Mes & "/" & Ano

        ' Values already set from the time source are replaced with the local-clock turn and date;
        ' values that are still empty stay empty.
        If TurnoSer <> "" Then TurnoSer = Turno
        If FechaServidor <> "" Then FechaServidor = Fecha


        Dim EncontroReserva As Boolean
        EncontroReserva = False

        Dim HoraMin, HoraMax As Integer
        Dim HoraSerINT As Integer
        HoraSerINT = Hour(Now())
        ' Starts HoraMin above and HoraMax below any real hour, so the first matching row sets
        ' both.
        HoraMin = 22 : HoraMax = -1
        For I = 0 To ContAsistidos
            ' Columns used: 1 date, 2 turn "hh-hh", 3 block, 4 room, 5 machine, 7 state;
            ' characters 1–2 of the turn are its start hour and characters 4–5 its end, so "14-16"
            ' gives 14 and 16.
            If Datos(I, 1) = FechaServidor And Datos(I, 2) = TurnoSer And Datos(I, 7) = "Reservada" Then
                If Val(Mid(Datos(I, 2), 1, 2)) < HoraMin Then HoraMin = Val(Mid(Datos(I, 2), 1, 2))
                If Val(Mid(Datos(I, 2), 4, 2)) > HoraMax Then HoraMax = Val(Mid(Datos(I, 2), 4, 2))
            End If
        Next

        For I = 0 To ContAsistidos
            If Datos(I, 1) = FechaServidor And Datos(I, 2) = TurnoSer And Datos(I, 7) = "Reservada" Then
                Bloque = Datos(I, 3) : Sala = Datos(I, 4) : Equipo = Datos(I, 5)
                ' Equipo is a string compared with a number, so "5" becomes "05" while "12" is
                ' kept as it is.
                If Equipo < 10 Then
                    Equipo = "0" & Equipo
                Else
                    Equipo = Equipo
                End If
                If ((Sala = "209" And Bloque = "14") Or (Sala = "313" And Bloque = "10")) Then
                Else
                End If
                ' Builds the machine name from block, room and number: block 14, room 209 and
                ' machine 05 give "B14_209_05", ten characters, which is the length ConectarRust
                ' later cuts it to.
                Equipo = "B" & Bloque & "_" & Sala & "_" & Equipo
                Password = "ANYDESK_PASSWORD"
                EncontroReserva = True
                ' The first matching row sets the range, and the loop below extends it.
                HoraMin = Val(Mid(Datos(I, 2), 1, 2))
                HoraMax = Val(Mid(Datos(I, 2), 4, 2))
                ' Following rows with the same date, block, room and machine and state "Reservada"
                ' extend the session when each end hour is two more than the previous one: rows
                ' "14-16" and "16-18" give HoraMax 18. The first gap or different machine stops
                ' the scan.
                For II = I To ContAsistidos
                    If II < ContAsistidos Then
                        If Datos(II + 1, 1) = FechaServidor And Datos(II + 1, 7) = "Reservada" And Datos(II + 1, 3) = Bloque And Sala = Datos(II + 1, 4) And Datos(I, 5) = Datos(II + 1, 5) Then
                            If Val(Mid(Datos(II, 2), 4, 2)) + 2 = Val(Mid(Datos(II + 1, 2), 4, 2)) Then
                                HoraMax = Val(Mid(Datos(II + 1, 2), 4, 2))
                            Else
                                Exit For
                            End If
                        Else
                            Exit For
                        End If
                    Else
                        Exit For
                    End If
                Next
                ' Only the first matching reservation is used.
                Exit For
            End If
        Next
        If EncontroReserva = True Then
            ConectarRust()
        Else
            MsgBox("No se encuentra la reserva" & Chr(13) & Chr(13) & "Verifique que tenga reserva a esta hora " & Chr(13) & Chr(13) & "Si es el caso reserva aqui mismo" & Chr(13) & Chr(13) & "Si tienes problemas Solicta un PIN" & Chr(13) & Chr(13) & "   en el formulario que se encuentra en" & Chr(13) & Chr(13) & "   http://soporte.example", vbInformation, "Ingreso a Escritorio Remoto")
            ' When no reservation is found, control returns to Ppal and this form closes.
            Ppal.Show()
            Me.Close()
            Me.Dispose()
        End If

        ' Remaining minutes run up to HoraMax from the current local hour, less the minutes read
        ' from the time source: with HoraMax 18, hour 14 and MinutosSer "20", the result is (18 −
        ' 14) × 60 − 20 = 220.
        TiempoTermina = ((HoraMax - HoraSerINT) * 60) - Val(MinutosSer)
        ' Timer1_Tick ends the session when the current hour reaches this value.
        HoraTerm = HoraMax

    End Sub
    ''' <summary>
    ''' Launches the other remote desktop executable kept beside the application, then always
    ''' continues with ConectarRust.
    ''' </summary>
    Sub IniciarAny()

        Password = "ANYDESK_PASSWORD"

        Dim PathAnyDesk
        PathAnyDesk = Application.StartupPath & "\AnyDesk.exe"

        ' When the executable is absent nothing is launched here, but the method still goes on to
        ' ConectarRust.
        If My.Computer.FileSystem.FileExists(PathAnyDesk) = True Then
            Dim respuesta As String
            respuesta = MsgBox("Tenga en cuenta: " & Chr(13) & Chr(13) & "- Una vez termine su práctica Cierre la ventana del escritorio remoto" & Chr(13) & Chr(13) & "- NO APAGUE EL ESCRITORIO REMOTO ASIGNADO" & Chr(13) & Chr(13) & "- La sesión se cerrará a la hora que termina su práctica" & Chr(13) & Chr(13) & "- Puede copiar y pegar archivos del escritorio de su computadora al escritorio remoto y al contrario" & Chr(13) & Chr(13) & "- Al cerrar la ventana del escritorio remoto deje el comentario con su nombre y correo" & Chr(13) & Chr(13) & "Desea Conectarse al Escritorio Remoto?", vbYesNo, "Ingreso a Escritorio Remoto")
            ' AnydeskIniciado prevents a second launch from the same form.
            If respuesta = vbYes And AnydeskIniciado = False Then
                If Metodo = 1 Then
                    ' Only letters, digits and the characters _ @ . - remain, so the command line
                    ' receives no other characters from the machine name.
                    Equipo = System.Text.RegularExpressions.Regex.Replace(Equipo, "[^A-Za-z0-9_@.\-]", "")
                    RunCommandCom("echo " & Password & " | """ & PathAnyDesk & """ " & Equipo & " --with-password", "", True)
                Else
                    ' With PIN access the target name is built from the PIN's block, room and
                    ' machine fields.
                    Equipo = "b" & PinBloque & "_" & PinSala & "_" & PinEquipo & "@ad"
                    Equipo = System.Text.RegularExpressions.Regex.Replace(Equipo, "[^A-Za-z0-9_@.\-]", "")
                    RunCommandCom("echo " & Password & " | """ & PathAnyDesk & """ " & Equipo & " --with-password", "", True)
                End If
                AnydeskIniciado = True
            Else
            End If
        Else

        End If
        KillCMD()
        cmbVolverConectar.Visible = True
        ConectarRust()
    End Sub
    Private Sub cmdRefrescar_Click(sender As Object, e As EventArgs) Handles cmdRefrescar.Click
        WebBrowser1.Refresh()
    End Sub

    ''' <summary>
    ''' Same logic as cmbVolverConectar_Click_1: clearing AnydeskIniciado lets the reservation
    ''' search or the PIN check connect again.
    ''' </summary>
    Private Sub cmbVolverConectar_Click(sender As Object, e As EventArgs)
        AnydeskIniciado = False
        If Metodo = 1 Then
            BuscarReservasRep()
        Else
            CompararPIN()
        End If
    End Sub

    ''' <summary>
    ''' Each load of the time page recomputes the local turn and date, derives the turn used for
    ''' matching either from the page text or from the local clock, and starts the next stage.
    ''' </summary>
    Private Sub WebBrowser2_DocumentCompleted(sender As Object, e As WebBrowserDocumentCompletedEventArgs) Handles WebBrowser2.DocumentCompleted
        ' Errors are skipped, so a page whose text lacks the expected markers leaves the fields
        ' unchanged instead of raising an error.
        On Error Resume Next
        ' Once a connection has been launched, later loads of this page do nothing.
        If AnydeskIniciado Then Exit Sub

        Label1.Text = Completo
        If Completo > 6 Then System.Threading.Thread.Sleep(4000)
        Hora = Hour(Now())
        If Hora Mod 2 = 1 Then
            Hora = Hora - 1
            EstadoReserva = "a"
        Else
            EstadoReserva = "n"
        End If

        If Hora < 10 Then
            HoraIni = "0" & Hora
        Else
            HoraIni = Hora
        End If
        If (Hora + 2) < 10 Then
            HoraTerm = "0" & Hora + 2
        Else
            HoraTerm = Hora + 2
        End If
        Turno = HoraIni & "-" & HoraTerm


        Dia = Now.Day
        If Dia.Length = 1 Then
            Dia = "0" + Dia
        End If
        Mes = Now.Month
        If Mes.Length = 1 Then
            Mes = "0" + Mes
        End If
        Ano = Now.Year
        Fecha = Dia & "/" & Mes & "/" & Ano

        ' Only a count of 100 reads the time from the page; any other count takes it from the
        ' local clock.
        Select Case Completo
            Case 100
                Hora = Hour(Now())
                If Hora Mod 2 = 1 Then
                    Hora = Hora - 1
                    EstadoReserva = "a"
                Else
                    EstadoReserva = "n"
                End If

                If Hora < 10 Then
                    HoraIni = "0" & Hora
                Else
                    HoraIni = Hora
                End If
                If (Hora + 2) < 10 Then
                    HoraTerm = "0" & Hora + 2
                Else
                    HoraTerm = Hora + 2
                End If
                Turno = HoraIni & "-" & HoraTerm

                TurnoSer = HoraIni & "-" & HoraTerm

                Dia = Now.Day
                If Dia.Length = 1 Then
                    Dia = "0" + Dia
                End If
                Mes = Now.Month
                If Mes.Length = 1 Then
                    Mes = "0" + Mes
                End If

                Ano = Now.Year
                Fecha = Dia & "/" & Mes & "/" & Ano
                WebBrowser2.Document.Focus()

                My.Computer.Clipboard.Clear()
                Texto = ""
                Do
                    WebBrowser2.Document.Focus()
                    SendKeys.SendWait("^(a)")
                    SendKeys.SendWait("^(c)")

                    TextoHora = My.Computer.Clipboard.GetDataObject.GetData(DataFormats.Text)

                    ' The time is the eight characters starting two before the first colon after
                    ' the heading. The date is the text between the next comma and "Hora", less
                    ' three trailing characters, and DateValue parses it.
                    TextPos = InStr(1, TextoHora, "Que hora es en Bogot", vbTextCompare)
                    TextPos = InStr(TextPos, TextoHora, ":", vbTextCompare)
                    HoraServidor = Trim(Mid(TextoHora, TextPos - 2, 8))
                    TextPos = InStr(TextPos, TextoHora, ",", vbTextCompare)

                    TextPosFin = InStr(TextPos, TextoHora, "Hora", vbTextCompare)
                    FechaServidor = Trim(Mid(TextoHora, TextPos + 1, TextPosFin - TextPos - 3))
                    FechaServidor = DateValue(FechaServidor)

                    DiaSer = DateAndTime.Day(FechaServidor)
                    MesSer = Month(FechaServidor)
                    AnoSer = Year(FechaServidor)

                    ' HoraServidor has the form "hh:mm…", so characters 1–2 are the hour and
                    ' characters 4–5 the minutes.
                    MinutosSer = Mid(HoraServidor, 4, 2)
                    HoraSer = Mid(HoraServidor, 1, 2)
                Loop Until TextoHora <> ""

                If HoraSer Mod 2 = 1 Then
                    HoraSer = HoraSer - 1
                    EstadoReserva = "a"
                Else
                    EstadoReserva = "n"
                End If

                ' For example, hour 9 becomes 8; "8" has one character, so it becomes "08";
                ' HoraTermsSer is 10, giving TurnoSer "08-10".
                If Len(HoraSer) = 1 And HoraSer < 10 Then
                    HoraIniSer = "0" & HoraSer
                Else
                    HoraIniSer = HoraSer
                End If

                If (HoraSer + 2) < 10 Then
                    HoraTermsSer = "0" & HoraSer + 2
                Else
                    HoraTermsSer = HoraSer + 2
                End If
                TurnoSer = HoraIniSer & "-" & HoraTermsSer

                If DiaSer.Length = 1 Then
                    DiaSer = "0" + DiaSer
                End If
                If MesSer.Length = 1 Then
                    MesSer = "0" + MesSer
                End If
                FechaServidor = DiaSer & "/" & MesSer & "/" & AnoSer

                ' Starts the countdown at 60 until the reservation or the PIN sets the real
                ' length.
                TiempoTermina = 60
                Timer1.Enabled = True
                WebBrowser2.Visible = False
                ' Resetting Completo here, followed by the increment at the end of this handler,
                ' makes WebBrowser1's first completion count as 1.
                Completo = 0
                lblMensaje.Text = Completo

                ' Metodo 1 checks a reservation on the website; any other value validates the PIN
                ' instead.
                If Metodo = 1 Then '''''''''''verificar segun el PIN
                    WebBrowser1.Navigate("https://reservas.example/ReservaPractica/")
                    WebBrowser1.ScriptErrorsSuppressed = True
                Else
                    CompararPIN()

                End If

            Case Else
                ' Local-clock path: the same turn rules as above, but using Now instead of the
                ' page text.
                FechaServidor = Now.Date

                DiaSer = DateAndTime.Day(FechaServidor)
                MesSer = Month(FechaServidor)
                AnoSer = Year(FechaServidor)

                MinutosSer = Now.Minute
                HoraSer = Now.Hour
                If HoraSer Mod 2 = 1 Then
                    HoraSer = HoraSer - 1
                    EstadoReserva = "a"
                Else
                    EstadoReserva = "n"
                End If

                If Len(HoraSer) = 1 And HoraSer < 10 Then
                    HoraIniSer = "0" & HoraSer
                Else
                    HoraIniSer = HoraSer
                End If

                If (HoraSer + 2) < 10 Then
                    HoraTermsSer = "0" & HoraSer + 2
                Else
                    HoraTermsSer = HoraSer + 2
                End If
                TurnoSer = HoraIniSer & "-" & HoraTermsSer

                If DiaSer.Length = 1 Then
                    DiaSer = "0" + DiaSer
                End If
                If MesSer.Length = 1 Then
                    MesSer = "0" + MesSer
                End If
                TiempoTermina = 60
                Timer1.Enabled = True
                MinutosSer = Now.Minute
                WebBrowser2.Visible = False
                Completo = 0
                lblMensaje.Text = Completo

                If Metodo = 1 Then
                    WebBrowser1.Navigate("https://reservas.example/ReservaPractica/")
                    WebBrowser1.ScriptErrorsSuppressed = True
                Else
                    CompararPIN()
                End If

        End Select
        ' This increment also counts loads for WebBrowser1's handler, because both handlers share
        ' Completo.
        Completo += 1
    End Sub
    ''' <summary>
    ''' Accepts the PIN only when it equals a hash of the date, the PIN fields and fixed affixes,
    ''' and when the local hour falls inside the PIN's turn.
    ''' </summary>
    Sub CompararPIN()

        If AnydeskIniciado Then Exit Sub

        ' Copies the local date and turn set by WebBrowser2's handler, so the PIN is checked
        ' against today's date on this machine.
        DiaSer = Dia
        MesSer = Mes
        AnoSer = Ano
        TurnoSer = Turno

        PinLocal = "PIN_PREFIJO" & DiaSer & MesSer & AnoSer & PinTurno & PinSala & PinEquipo & PinDocId & PinBloque & "PIN_SUFIJO"
        ' String.GetHashCode turns the concatenation into the number that Pin must equal.
        PinLocal = PinLocal.GetHashCode

        Dim HoraActual As Integer
        HoraActual = Hour(Now)
        ' PinTurno holds "hh-hh": characters 4–5 give the end hour and characters 1–2 the start
        ' hour.
        HoraTerm = Val(Mid(PinTurno, 4, 2))

        ' With PinTurno "14-16" the PIN is accepted at hours 14 and 15; at hour 15 with MinutosSer
        ' "30", the remaining time is (16 − 15) × 60 − 30 = 30 minutes.
        If Pin = PinLocal And HoraActual >= Val(Mid(PinTurno, 1, 2)) And HoraActual < HoraTerm Then
            TiempoTermina = ((HoraTerm - HoraActual) * 60) - Val(MinutosSer)
            ' When Ppal's chkConecAlter box is checked, no connection is started from here.
            If Ppal.chkConecAlter.Checked = True Then
            Else
                ConectarRust()
            End If

        Else
            MsgBox("PIN invalido para esta fecha y hora: " & HoraServidor & " " & HoraSer & ":" & MinutosSer)
            Ppal.Show()
            Me.Close()
            Me.Dispose()
        End If


    End Sub

    ''' <summary>
    ''' Each tick takes one from TiempoTermina and shows the rest as hours and minutes; for example,
    ''' 100 shows "1 Horas y 40 Minutos".
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        TiempoTermina = TiempoTermina - 1
        lblMensaje.Text = "Termina en: " & TiempoTermina \ 60 & " Horas y " & TiempoTermina Mod 60 & " Minutos"

        ' ContadorTiempo is set only to 0, in Form1_Load, so the session ends when the countdown
        ' reaches zero or when the current hour equals HoraTerm.
        If ContadorTiempo >= TiempoTermina Or HoraTerm = Hour(Now()) Then
            TerminarPractica()
            cmbVolverConectar.Enabled = False

        End If
    End Sub

    ''' <summary>
    ''' Asks taskkill three times to close the client executable, then ends the application with
    ''' End, so nothing after a call to this method runs.
    ''' </summary>
    Sub TerminarPractica()
        RunCommandCom("taskkill /im rustdesk.exe && exit", "", True)
        RunCommandCom("taskkill /im rustdesk.exe && exit", "", True)
        RunCommandCom("taskkill /im rustdesk.exe && exit", "", True)
        KillCMD()
        End
    End Sub

    Private Sub cmbSalir_Click(sender As Object, e As EventArgs)
        TerminarPractica()
    End Sub

    Private Sub cmbProblemas_Click(sender As Object, e As EventArgs)
        RunCommandCom("C:\windows\explorer.exe " & Application.StartupPath & "\Eliminar_archivos_temporales_de_internet_explorer.pdf", "", True)
        KillCMD()
    End Sub

    Private Sub cmbVolverConectar_Click_1(sender As Object, e As EventArgs) Handles cmbVolverConectar.Click
        AnydeskIniciado = False
        If Metodo = 1 Then '''''''''''verificar segun el PIN
            BuscarReservasRep()
        Else
            CompararPIN()
        End If
    End Sub

    Private Sub cmbSalir_Click_1(sender As Object, e As EventArgs) Handles cmbSalir.Click
        TerminarPractica()
    End Sub

    Public Sub BuscarNombreEquipo()
        Dim NomEquiCorr, IdEquipoRust As String
        DescargarNomEquipos()
        ' Each line of the downloaded list gives a machine name, compared in lowercase, and a
        ' client id.
        Using MiCampoTexto As New FileIO.TextFieldParser(My.Computer.FileSystem.SpecialDirectories.Temp & "\datafile_78901.tmp")

            MiCampoTexto.TextFieldType = FileIO.FieldType.Delimited
            MiCampoTexto.SetDelimiters(",")
            Dim MisCampos() As String ' array para guardar los campos empleados por cada línea
            Dim Campo As String ' variable para guardar el valor de un campo

            ' Leemos hasta el final del archivo
            While Not MiCampoTexto.EndOfData

                Dim NumCampo As Integer = 1
                ' ReadFields throws MalformedLineException for a line it cannot parse; the Catch
                ' reports that line and the loop moves on to the next one.
                Try
                    ' Lectura de una línea con formato delimitado y
                    ' extracción de los valores de la misma
                    MisCampos = MiCampoTexto.ReadFields()

                    For Each Campo In MisCampos ' se procesa cada campo

                        Select Case NumCampo
                            Case 1 'NomEquiCorr
                                NomEquiCorr = Trim(Campo)
                            Case 2
                                IdEquipoRust = Trim(Campo)
                        End Select

                        NumCampo += 1
                    Next

                    ' Equipo is already lowercase when this runs from ConectarRust. On the first
                    ' match the id loses its first two and last three characters, so a
                    ' 14-character field yields characters 3 to 11; if no line matches, Equipo
                    ' stays as it was.
                    If Equipo = NomEquiCorr.ToLower Then
                        Equipo = Mid(IdEquipoRust, 3, Len(IdEquipoRust) - 5)
                        Exit While
                    Else
                    End If
                Catch ex As FileIO.MalformedLineException

                    ' Control de líneas corruptas
                    MsgBox("Line " & ex.Message & "is not valid and will be skipped.")
                End Try

            End While

        End Using
    End Sub
    ''' <summary>
    ''' Downloads the machine list to the temp file that BuscarNombreEquipo reads;
    ''' WebClient.DownloadFile overwrites an existing file, and any exception it raises passes on to
    ''' the caller.
    ''' </summary>
    Public Sub DescargarNomEquipos()
        Dim URLH, RutaC As String
        URLH = "https://escritorio.example/static/configs/datafile_78901.sys"

        RutaC = My.Computer.FileSystem.SpecialDirectories.Temp & "\datafile_78901.tmp"
        Using ClienteWeb As New System.Net.WebClient()
            ClienteWeb.DownloadFile(URLH, RutaC)
        End Using
    End Sub
    ''' <summary>
    ''' Writes the client configuration, launches the connection after the user confirms, and shows
    ''' the reconnect button; BuscarReservasRep, CompararPIN and IniciarAny all end up here.
    ''' </summary>
    Public Sub ConectarRust()

        Dim PathRust As String
        Dim textoConfig As String
        ' Builds the client configuration text in TOML form; textoConfig starts as Nothing, which
        ' the & operator treats as an empty string.
        textoConfig = textoConfig & "rendezvous_server = 'escritorio.example:21116'" & vbCrLf
        textoConfig = textoConfig & "nat_type = 1" & vbCrLf
        textoConfig = textoConfig & "serial = 0" & vbCrLf & vbCrLf

        textoConfig = textoConfig & "[options]" & vbCrLf
        textoConfig = textoConfig & "api-server = 'https://escritorio.example'" & vbCrLf
        textoConfig = textoConfig & "key = 'RUSTDESK_SERVER_KEY'" & vbCrLf
        textoConfig = textoConfig & "local-ip-addr = '10.32.133.174'" & vbCrLf
        textoConfig = textoConfig & "custom-rendezvous-server = 'escritorio.example'" & vbCrLf


        Dim fs As System.IO.FileStream = System.IO.File.Create(My.Computer.FileSystem.SpecialDirectories.Temp & "\rd.tmp")
        ' GetBytes does not emit a byte order mark, so the file holds only the text.
        Dim info As Byte() = New System.Text.UTF8Encoding(True).GetBytes(textoConfig)
        fs.Write(info, 0, info.Length)
        fs.Close()

        ' The configuration folder is created first, and the temp file is then copied into it
        ' through RunCommandCom.
        RunCommandCom("md ""%appdata%\RustDesk\Config""", "", True)
        RunCommandCom("copy ""%Temp%\rd.tmp"" ""%appdata%\RustDesk\Config\RustDesk2.toml""", "", True)


        Password = "RUSTDESK_PASSWORD"
        PathRust = Application.StartupPath & "\rustdesk.exe"

        DescargarRust()

        KillCMD()


        Dim respuesta As String
        respuesta = MsgBox("Tenga en cuenta: " & Chr(13) & Chr(13) & "- Una vez termine su práctica Cierre la ventana del escritorio remoto" & Chr(13) & Chr(13) & "- NO APAGUE EL ESCRITORIO REMOTO ASIGNADO" & Chr(13) & Chr(13) & "- La sesión se cerrará a la hora que termina su práctica" & Chr(13) & Chr(13) & "- Puede copiar y pegar archivos del escritorio de su computadora al escritorio remoto y al contrario" & Chr(13) & Chr(13) & "- Al cerrar la ventana del escritorio remoto deje el comentario con su nombre y correo" & Chr(13) & Chr(13) & "Desea Conectarse al Escritorio Remoto?", vbYesNo, "Ingreso a Escritorio Remoto")
        ' Metodo 2 connects to PinID; otherwise the name from BuscarReservasRep is cut to its
        ' first ten characters, such as "B14_209_05", and then lowercased to match the list.
        If respuesta = vbYes And AnydeskIniciado = False Then
            If Metodo = 2 Then
                Equipo = PinID
            Else
                Equipo = Mid(Equipo, 1, 10)
            End If

            Equipo = Equipo.ToLower
            BuscarNombreEquipo()
            Equipo = System.Text.RegularExpressions.Regex.Replace(Equipo, "[^A-Za-z0-9_@.\-]", "")

            ' The final command passes the resolved id and the password to the client as
            ' arguments.
            RunCommandCom("""" & PathRust & """ --connect " & Equipo & " --password " & Password, "", True)

            ' Marks the connection as launched, so the handlers and reconnect paths skip a second
            ' launch until cmbVolverConectar clears the flag.
            AnydeskIniciado = True
        Else
        End If

        KillCMD()

        cmbVolverConectar.Visible = True

    End Sub

End Class
