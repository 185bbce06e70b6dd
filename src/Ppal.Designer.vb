<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Ppal
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Ppal))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkConecAlter = New System.Windows.Forms.CheckBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.cmbConReserva = New System.Windows.Forms.Button()
        Me.lblDocId = New System.Windows.Forms.Label()
        Me.txtDocId = New System.Windows.Forms.TextBox()
        Me.lblPin = New System.Windows.Forms.Label()
        Me.txtPin = New System.Windows.Forms.TextBox()
        Me.cmbIngresar = New System.Windows.Forms.Button()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkConecAlter)
        Me.GroupBox1.Controls.Add(Me.Button4)
        Me.GroupBox1.Controls.Add(Me.cmbConReserva)
        Me.GroupBox1.Controls.Add(Me.lblDocId)
        Me.GroupBox1.Controls.Add(Me.txtDocId)
        Me.GroupBox1.Controls.Add(Me.lblPin)
        Me.GroupBox1.Controls.Add(Me.txtPin)
        Me.GroupBox1.Controls.Add(Me.cmbIngresar)
        Me.GroupBox1.Controls.Add(Me.RadioButton2)
        Me.GroupBox1.Controls.Add(Me.RadioButton1)
        Me.GroupBox1.Location = New System.Drawing.Point(40, 104)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(378, 257)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Conectar al escritorio remoto:"
        '
        'chkConecAlter
        '
        Me.chkConecAlter.AutoSize = True
        Me.chkConecAlter.Location = New System.Drawing.Point(202, 122)
        Me.chkConecAlter.Name = "chkConecAlter"
        Me.chkConecAlter.Size = New System.Drawing.Size(122, 17)
        Me.chkConecAlter.TabIndex = 10
        Me.chkConecAlter.Text = "Conexión alternativa"
        Me.chkConecAlter.UseVisualStyleBackColor = True
        Me.chkConecAlter.Visible = False
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(15, 63)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(348, 21)
        Me.Button4.TabIndex = 8
        Me.Button4.Text = "Tengo PIN : correo enviado por el profesor o por Medios Digitales"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'cmbConReserva
        '
        Me.cmbConReserva.Location = New System.Drawing.Point(15, 30)
        Me.cmbConReserva.Name = "cmbConReserva"
        Me.cmbConReserva.Size = New System.Drawing.Size(348, 21)
        Me.cmbConReserva.TabIndex = 7
        Me.cmbConReserva.Text = "Tengo reserva en el Sistema de reservas para prácticas"
        Me.cmbConReserva.UseVisualStyleBackColor = True
        '
        'lblDocId
        '
        Me.lblDocId.AutoSize = True
        Me.lblDocId.Location = New System.Drawing.Point(11, 96)
        Me.lblDocId.Name = "lblDocId"
        Me.lblDocId.Size = New System.Drawing.Size(124, 13)
        Me.lblDocId.TabIndex = 6
        Me.lblDocId.Text = "Documento de Identidad"
        Me.lblDocId.Visible = False
        '
        'txtDocId
        '
        Me.txtDocId.Location = New System.Drawing.Point(14, 122)
        Me.txtDocId.Name = "txtDocId"
        Me.txtDocId.Size = New System.Drawing.Size(141, 20)
        Me.txtDocId.TabIndex = 5
        Me.txtDocId.Visible = False
        '
        'lblPin
        '
        Me.lblPin.AutoSize = True
        Me.lblPin.Location = New System.Drawing.Point(11, 145)
        Me.lblPin.Name = "lblPin"
        Me.lblPin.Size = New System.Drawing.Size(136, 13)
        Me.lblPin.TabIndex = 4
        Me.lblPin.Text = "Copie y pegue su PIN Aquí"
        Me.lblPin.Visible = False
        '
        'txtPin
        '
        Me.txtPin.Location = New System.Drawing.Point(14, 171)
        Me.txtPin.Name = "txtPin"
        Me.txtPin.Size = New System.Drawing.Size(233, 20)
        Me.txtPin.TabIndex = 3
        Me.txtPin.Visible = False
        '
        'cmbIngresar
        '
        Me.cmbIngresar.Location = New System.Drawing.Point(138, 218)
        Me.cmbIngresar.Name = "cmbIngresar"
        Me.cmbIngresar.Size = New System.Drawing.Size(75, 23)
        Me.cmbIngresar.TabIndex = 2
        Me.cmbIngresar.Text = "Ingresar"
        Me.cmbIngresar.UseVisualStyleBackColor = True
        Me.cmbIngresar.Visible = False
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(3, 65)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(338, 17)
        Me.RadioButton2.TabIndex = 1
        Me.RadioButton2.Text = "Tengo PIN : correo enviado por su Profesor o por Medios Digitales"
        Me.RadioButton2.UseVisualStyleBackColor = True
        Me.RadioButton2.Visible = False
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(3, 30)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(293, 17)
        Me.RadioButton1.TabIndex = 0
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Tengo Reserva en el Sistema de reservas para prácticas"
        Me.RadioButton1.UseVisualStyleBackColor = True
        Me.RadioButton1.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Button2)
        Me.GroupBox2.Controls.Add(Me.Button1)
        Me.GroupBox2.Location = New System.Drawing.Point(40, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(378, 86)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Reserva y soporte"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(14, 51)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(348, 21)
        Me.Button2.TabIndex = 5
        Me.Button2.Text = "Solicitar soporte"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(14, 19)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(348, 26)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "Reservar escritorio remoto en el sistema de reservas para prácticas"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Ppal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(452, 374)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Ppal"
        Me.Text = "Conexión a Escritorios Remotos - Universidad Ejemplo V5Abr2024"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents RadioButton2 As RadioButton
    Friend WithEvents RadioButton1 As RadioButton
    Friend WithEvents lblPin As Label
    Friend WithEvents txtPin As TextBox
    Friend WithEvents cmbIngresar As Button
    Friend WithEvents lblDocId As Label
    Friend WithEvents txtDocId As TextBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents Button2 As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents Button4 As Button
    Friend WithEvents cmbConReserva As Button
    Friend WithEvents chkConecAlter As CheckBox
End Class
