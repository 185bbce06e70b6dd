Option Compare Text

Public Class Ppal
    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton2.CheckedChanged
        txtPin.Visible = True
        lblPin.Visible = True
        lblDocId.Visible = True
        txtDocId.Visible = True
    End Sub

    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged
        txtPin.Visible = False
        lblPin.Visible = False
        lblDocId.Visible = False
        txtDocId.Visible = False
    End Sub

    Private Sub cmbIngresar_Click(sender As Object, e As EventArgs) Handles cmbIngresar.Click
        Metodo = 2
        Pin = Trim(txtPin.Text)
        PinTurno = Mid(Pin, 1, 5)
        PinEquipo = Mid(Pin, InStr(7, Pin, "_") + 1, Len(Pin))
        PinID = Mid(PinEquipo, 1, 10)
        PinSala = Mid(PinEquipo, 5, 3)
        PinBloque = Mid(PinEquipo, 2, 2)
        PinEquipo = Mid(PinEquipo, 9, 2)
        Pin = Mid(Pin, InStr(1, Pin, "_") + 1, Math.Max(0, (InStr(7, Pin, "_") - 1) - InStr(1, Pin, "_")))
        PinDocId = Trim(txtDocId.Text)
        Form1.Show()
        Me.Visible = False
    End Sub

    Private Sub Ppal_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Process.Start("https://app.example/ServiciosEnLinea/")
        txtPin.Visible = False
        lblPin.Visible = False
        lblDocId.Visible = False
        txtDocId.Visible = False
        cmbIngresar.Visible = False
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Process.Start("https://forms.office.com/r/DFNnvbq6ur")
        txtPin.Visible = False
        lblPin.Visible = False
        lblDocId.Visible = False
        txtDocId.Visible = False
        cmbIngresar.Visible = False
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Metodo = 2
        lblDocId.Visible = True
        lblDocId.Text = "Espere un momento mientras se verifica la seguridad"
        DescargarRust()
        txtPin.Visible = True
        lblPin.Visible = True
        lblDocId.Text = "Documento de identidad"
        txtDocId.Visible = True
        cmbIngresar.Visible = True
        chkConecAlter.Visible = False
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles cmbConReserva.Click
        Metodo = 1
        txtPin.Visible = False
        lblPin.Visible = False
        lblDocId.Visible = False
        txtDocId.Visible = False
        cmbIngresar.Visible = False
        Form1.Show()
        Me.Visible = False
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        Process.Start("http://mediosdigitales.example")
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs)
        ReservaySoporte.Show()
    End Sub

    Private Sub GroupBox1_Enter(sender As Object, e As EventArgs) Handles GroupBox1.Enter

    End Sub
End Class
