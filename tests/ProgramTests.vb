' What a student does with the program, through its own forms, with the stand-ins of stubs/ in place
' (stubs/start.sh sets them up; STUBS_RECORD names their record).
Public Class ProgramTests
    Implements IDisposable

    ''' <summary>
    ''' Each test appends lines to this file, and Recorded counts matching lines in it.
    ''' </summary>
    Private Shared ReadOnly Record As String = Environment.GetEnvironmentVariable("STUBS_RECORD")
    ''' <summary>
    ''' Message-box answers waiting to be used, taken in order, one for each box the program opens.
    ''' </summary>
    Private ReadOnly Answers As New Queue(Of DialogResult)
    ''' <summary>
    ''' The text of each message box answered so far, in the order the boxes appeared.
    ''' </summary>
    Private ReadOnly Asked As New List(Of String)
    ''' <summary>
    ''' A WinForms timer ticks only while messages are pumped, by WaitFor or by a modal box's own
    ''' loop. That is how it reaches boxes that block the program's code.
    ''' </summary>
    Private WithEvents Answerer As New Timer With {.Interval = 100}

    Public Sub New()
        ' xUnit builds a new instance for each test, so clearing the record here makes every count
        ' start at zero.
        File.WriteAllText(Record, "")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Answerer.Dispose()
        ' Disposing every open form makes My.Forms build fresh Ppal and Form1 instances for the
        ' next test. ToList copies the collection first, because disposing changes OpenForms.
        For Each f In Application.OpenForms.Cast(Of Form).ToList()
            f.Dispose()
        Next
        Application.DoEvents()
    End Sub

    Private Shared ReadOnly Property Forms As Global.reservaspractica.My.MyProject.MyForms
        Get
            Return Global.reservaspractica.My.MyProject.Forms
        End Get
    End Property

    ' Answers the message boxes the program opens, in turn, noting what each said.
    Private Sub Answer(ParamArray results As DialogResult())
        ' Queue the answers before starting the timer, so the first tick already has one to give.
        Array.ForEach(results, AddressOf Answers.Enqueue)
        Answerer.Start()
    End Sub

    Private Sub Answerer_Tick(sender As Object, e As EventArgs) Handles Answerer.Tick
        For Each box In Application.OpenForms.Cast(Of Form)
            ' A box that already has a result is closing, so it is skipped. With the queue empty,
            ' boxes are left open, and the custom Tick handler in the start-up test runs on its
            ' own.
            If box.GetType().Name = "MessageBoxForm" AndAlso box.DialogResult = DialogResult.None AndAlso Answers.Count > 0 Then
                ' The text is read from a non-public field of the box's form class through
                ' reflection, because the form exposes no public property for it.
                Asked.Add(box.GetType().GetField("msgbox_text", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(box))
                ' Setting DialogResult closes the modal box. Exit For stops the loop, because
                ' closing changes OpenForms during the enumeration, and it keeps each tick to one
                ' answer.
                box.DialogResult = Answers.Dequeue()
                Exit For
            End If
        Next
    End Sub

    Private Shared Sub WaitFor(done As Func(Of Boolean))
        Dim limit = Now.AddSeconds(30)
        ' On a 30-second timeout it returns without error, so the assertion that follows reports
        ' the failure.
        While Not done() AndAlso Now < limit
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

    Private Shared Function Recorded(text As String) As Integer
        ' This is a substring match per line, so a shorter text such as "--connect" also counts
        ' longer lines that contain it.
        Return File.ReadAllLines(Record).Count(Function(l) l.Contains(text))
    End Function

    ' The current turn, as the program reckons it: two hours from an even hour.
    Private Shared Function Turno() As String
        ' Rounds the hour down to even. At 13:xx, h = 13 - 1 = 12 and the result is "12-14". At
        ' 23:xx it gives "22-24".
        Dim h = Hour(Now) - Hour(Now) Mod 2
        Return Format(h, "00") & "-" & Format(h + 2, "00")
    End Function

    ' A PIN for the current turn, made as its issuer makes it.
    Private Shared Function PinFor(docId As String, equipo As String) As String
        ' For "b14_209_05", Mid(equipo, 5, 3) = "209", Mid(equipo, 9, 2) = "05" and Mid(equipo, 2,
        ' 2) = "14".
        Dim hash = ("PIN_PREFIJO" & Format(Now, "ddMMyyyy") & Turno() & Mid(equipo, 5, 3) & Mid(equipo, 9, 2) & docId & Mid(equipo, 2, 2) & "PIN_SUFIJO").GetHashCode()
        Return Turno() & "_" & hash & "_" & equipo
    End Function

    Private Function IngresarConPin(pin As String) As Form1
        Dim main = Forms.Ppal
        main.Show()
        main.Button4.PerformClick()
        main.txtDocId.Text = "1234567"
        main.txtPin.Text = pin
        main.cmbIngresar.PerformClick()
        ' Returns the default Form1 instance, the one the program itself opens from Ppal.
        Return Forms.Form1
    End Function

    Private Function ConReserva() As Form1
        Forms.Ppal.Show()
        Forms.Ppal.cmbConReserva.PerformClick()
        WaitFor(Function() Recorded("navigate https://reservas.example/ReservaPractica/") = 1)
        Return Forms.Form1
    End Function

    <Fact>
    Public Sub ProgramStartOpensMainWindow()
        Dim title As String = Nothing
        ' Added beside Answerer_Tick. Closing the first open form ends Run, and its title is kept
        ' for the assertion.
        AddHandler Answerer.Tick, Sub()
                                      If Application.OpenForms.Count = 0 Then Return
                                      title = Application.OpenForms(0).Text
                                      Application.OpenForms(0).Close()
                                  End Sub
        Answerer.Start()
        Call New Global.reservaspractica.My.MyApplication().Run({})
        Assert.Equal("Conexión a Escritorios Remotos - Universidad Ejemplo V5Abr2024", title)
    End Sub

    <Fact>
    Public Sub TengoPinFetchesRustDeskThenAsksForThePin()
        ' Deleting the file first means its presence afterwards can only come from the click.
        File.Delete("rustdesk.exe")
        Dim main = Forms.Ppal
        main.Show()
        main.Button4.PerformClick()
        Assert.True(File.Exists("rustdesk.exe"))
        Assert.Equal("Documento de identidad", main.lblDocId.Text)
        Assert.True(main.txtPin.Visible AndAlso main.txtDocId.Visible AndAlso main.cmbIngresar.Visible)
    End Sub

    <Fact>
    Public Sub ValidPinConnectsToThatComputer()
        Answer(DialogResult.Yes)
        Dim f = IngresarConPin(PinFor("1234567", "b14_209_05"))
        WaitFor(Function() Recorded("--connect") = 1)
        ' Single also checks that exactly one box was shown.
        Assert.EndsWith("Desea Conectarse al Escritorio Remoto?", Asked.Single())
        Assert.Equal(1, Recorded("cmd.exe /K md %appdata%\RustDesk\Config"))
        Assert.Equal(1, Recorded("cmd.exe /K copy %Temp%\rd.tmp %appdata%\RustDesk\Config\RustDesk2.toml"))
        Assert.Equal(1, Recorded("rustdesk.exe --connect 105209145 --password "))
        Assert.Contains("rendezvous_server = 'escritorio.example:21116'", File.ReadAllText(Path.Combine(Path.GetTempPath(), "rd.tmp")))
        Assert.True(f.cmbVolverConectar.Visible)
    End Sub

    ' The second PIN lacks its underscores.
    <Theory, InlineData("_12345_b14_209_05"), InlineData("12345")>
    Public Sub WrongPinGoesBackToTheMainWindow(rest As String)
        Answer(DialogResult.OK)
        Dim f = IngresarConPin(Turno() & rest)
        WaitFor(Function() f.IsDisposed)
        Assert.StartsWith("PIN invalido para esta fecha y hora", Asked.Single())
        Assert.True(Forms.Ppal.Visible)
        Assert.Equal(0, Recorded("--connect"))
    End Sub

    <Fact>
    Public Sub BookingForThisTurnConnectsToItsComputer()
        Dim f = ConReserva()
        ' The escaped slashes keep "/" fixed whatever the culture's date separator is. Datos is
        ' the program's shared array, and row 0 is filled to match the current turn.
        Datos(0, 1) = Now.ToString("dd\/MM\/yyyy") : Datos(0, 2) = Turno() : Datos(0, 3) = "14"
        Datos(0, 4) = "209" : Datos(0, 5) = "5" : Datos(0, 7) = "Reservada"
        Answer(DialogResult.Yes)
        f.BuscarReservasRep()
        WaitFor(Function() Recorded("--connect") = 1)
        Assert.Equal(1, Recorded("rustdesk.exe --connect 105209145 --password "))
    End Sub

    <Fact>
    Public Sub NoBookingGoesBackToTheMainWindow()
        ' Clearing the whole array removes rows left by earlier tests that could match the current
        ' turn.
        Array.Clear(Datos, 0, Datos.Length)
        Dim f = ConReserva()
        Answer(DialogResult.OK)
        f.BuscarReservasRep()
        Assert.StartsWith("No se encuentra la reserva", Asked.Single())
        Assert.True(f.IsDisposed AndAlso Forms.Ppal.Visible)
        Assert.Equal(0, Recorded("--connect"))
    End Sub

    <Fact>
    Public Sub ConectarDeNuevoAsksAndConnectsAgain()
        ' The first box is declined, so no connection happens until the second click is answered
        ' Yes.
        Answer(DialogResult.No, DialogResult.Yes)
        Dim f = IngresarConPin(PinFor("1234567", "b14_313_02"))
        WaitFor(Function() f.cmbVolverConectar.Visible)
        Assert.Equal(0, Recorded("--connect"))
        f.cmbVolverConectar.PerformClick()
        WaitFor(Function() Recorded("--connect") = 1)
        Assert.Equal(2, Asked.Count)
        Assert.Equal(1, Recorded("rustdesk.exe --connect 102313142 --password "))
    End Sub

    ' Comparing a file hashes it and lets it go; under Mono CreateObject then throws.
    <Fact>
    Public Sub ComparingAFileLeavesItFreeToWrite()
        File.WriteAllText("comparado.txt", "abc")
        Try
            ' Any exception is ignored. The test passes only if the write below can open the file
            ' again.
            ArchvosIdentico("comparado.txt", "900150983CD24FB0D6963F7D28E17F72")
        Catch ex As Exception
        End Try
        File.WriteAllText("comparado.txt", "abcd")
    End Sub

    ' Salir ends the process (End): the program runs on its own, driven through the display with xdotool.
    <Fact>
    Public Sub SalirEndsThePracticeAndTheProgram()
        ' Runs as a separate process, because End would otherwise stop the test runner itself.
        Dim program = Process.Start(New ProcessStartInfo("mono", "reservaspractica.exe") With {.UseShellExecute = False})
        Try
            Click("^Tengo reserva")
            WaitFor(Function() Recorded("navigate https://reservas.example/ReservaPractica/") = 1)
            Click("^Salir$")
            Assert.True(program.WaitForExit(30000))
            Assert.Equal(3, Recorded("taskkill /im rustdesk.exe"))
        Finally
            If Not program.HasExited Then program.Kill()
        End Try
    End Sub

    Private Shared Sub Click(window As String)
        ' --sync waits until a visible window whose name matches the pattern appears. The click
        ' lands 8 pixels inside its top-left corner.
        Process.Start(New ProcessStartInfo("xdotool", "search --sync --onlyvisible --name """ & window & """ mousemove --window %1 8 8 click 1") With {.UseShellExecute = False}).WaitForExit()
    End Sub
End Class
