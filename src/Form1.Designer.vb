<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.cmdProximoTurno = New System.Windows.Forms.Button()
        Me.cmdSalidaReservaConsecutiva = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.cmdSalidaTodos = New System.Windows.Forms.Button()
        Me.cmdRefrescar = New System.Windows.Forms.Button()
        Me.lblPrueba = New System.Windows.Forms.Label()
        Me.WebBrowser2 = New System.Windows.Forms.WebBrowser()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.lblFechaServidor = New System.Windows.Forms.Label()
        Me.lblMensaje = New System.Windows.Forms.Label()
        Me.cmbSalir = New System.Windows.Forms.Button()
        Me.cmbProblemas = New System.Windows.Forms.Button()
        Me.cmbVolverConectar = New System.Windows.Forms.Button()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser1.Location = New System.Drawing.Point(0, 0)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(990, 742)
        Me.WebBrowser1.TabIndex = 0
        '
        'Timer1
        '
        Me.Timer1.Interval = 60000
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(146, 140)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 1
        Me.Button1.TabStop = False
        Me.Button1.Text = "Asignar"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(146, 169)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 2
        Me.Button2.TabStop = False
        Me.Button2.Text = "Button2"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(31, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(0, 13)
        Me.Label1.TabIndex = 3
        '
        'DataGridView1
        '
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DataGridView1.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllHeaders
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView1.Location = New System.Drawing.Point(12, 463)
        Me.DataGridView1.Name = "DataGridView1"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView1.Size = New System.Drawing.Size(920, 249)
        Me.DataGridView1.TabIndex = 4
        Me.DataGridView1.Visible = False
        '
        'cmdProximoTurno
        '
        Me.cmdProximoTurno.Enabled = False
        Me.cmdProximoTurno.Location = New System.Drawing.Point(815, 328)
        Me.cmdProximoTurno.Name = "cmdProximoTurno"
        Me.cmdProximoTurno.Size = New System.Drawing.Size(98, 53)
        Me.cmdProximoTurno.TabIndex = 6
        Me.cmdProximoTurno.TabStop = False
        Me.cmdProximoTurno.Text = "Ingreso Reserva Siguiente Turno"
        Me.cmdProximoTurno.UseVisualStyleBackColor = True
        Me.cmdProximoTurno.Visible = False
        '
        'cmdSalidaReservaConsecutiva
        '
        Me.cmdSalidaReservaConsecutiva.Location = New System.Drawing.Point(815, 272)
        Me.cmdSalidaReservaConsecutiva.Name = "cmdSalidaReservaConsecutiva"
        Me.cmdSalidaReservaConsecutiva.Size = New System.Drawing.Size(99, 50)
        Me.cmdSalidaReservaConsecutiva.TabIndex = 7
        Me.cmdSalidaReservaConsecutiva.TabStop = False
        Me.cmdSalidaReservaConsecutiva.Text = "Salida Reserva Actual"
        Me.cmdSalidaReservaConsecutiva.UseVisualStyleBackColor = True
        Me.cmdSalidaReservaConsecutiva.Visible = False
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(838, 387)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 70)
        Me.Button3.TabIndex = 8
        Me.Button3.TabStop = False
        Me.Button3.Text = "Iniciar Ingreso Proximo Turno"
        Me.Button3.UseVisualStyleBackColor = True
        Me.Button3.Visible = False
        '
        'cmdSalidaTodos
        '
        Me.cmdSalidaTodos.Location = New System.Drawing.Point(838, 176)
        Me.cmdSalidaTodos.Name = "cmdSalidaTodos"
        Me.cmdSalidaTodos.Size = New System.Drawing.Size(76, 70)
        Me.cmdSalidaTodos.TabIndex = 9
        Me.cmdSalidaTodos.TabStop = False
        Me.cmdSalidaTodos.Text = "Salida todos"
        Me.cmdSalidaTodos.UseVisualStyleBackColor = True
        Me.cmdSalidaTodos.Visible = False
        '
        'cmdRefrescar
        '
        Me.cmdRefrescar.Location = New System.Drawing.Point(135, 272)
        Me.cmdRefrescar.Name = "cmdRefrescar"
        Me.cmdRefrescar.Size = New System.Drawing.Size(75, 23)
        Me.cmdRefrescar.TabIndex = 11
        Me.cmdRefrescar.TabStop = False
        Me.cmdRefrescar.Text = "Refrescar"
        Me.cmdRefrescar.UseVisualStyleBackColor = True
        Me.cmdRefrescar.Visible = False
        '
        'lblPrueba
        '
        Me.lblPrueba.AutoSize = True
        Me.lblPrueba.Location = New System.Drawing.Point(12, 45)
        Me.lblPrueba.Name = "lblPrueba"
        Me.lblPrueba.Size = New System.Drawing.Size(39, 13)
        Me.lblPrueba.TabIndex = 12
        Me.lblPrueba.Text = "Label2"
        Me.lblPrueba.Visible = False
        '
        'WebBrowser2
        '
        Me.WebBrowser2.Location = New System.Drawing.Point(44, 72)
        Me.WebBrowser2.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser2.Name = "WebBrowser2"
        Me.WebBrowser2.Size = New System.Drawing.Size(142, 62)
        Me.WebBrowser2.TabIndex = 14
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Button4)
        Me.GroupBox1.Controls.Add(Me.lblFechaServidor)
        Me.GroupBox1.Controls.Add(Me.lblMensaje)
        Me.GroupBox1.Controls.Add(Me.cmbSalir)
        Me.GroupBox1.Controls.Add(Me.cmbProblemas)
        Me.GroupBox1.Controls.Add(Me.cmbVolverConectar)
        Me.GroupBox1.Location = New System.Drawing.Point(0, 224)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(314, 348)
        Me.GroupBox1.TabIndex = 16
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Opciones"
        '
        'Button4
        '
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.ForeColor = System.Drawing.Color.Red
        Me.Button4.Location = New System.Drawing.Point(97, 240)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(89, 41)
        Me.Button4.TabIndex = 21
        Me.Button4.TabStop = False
        Me.Button4.Text = "Tutoriales"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'lblFechaServidor
        '
        Me.lblFechaServidor.AutoSize = True
        Me.lblFechaServidor.Location = New System.Drawing.Point(6, 335)
        Me.lblFechaServidor.Name = "lblFechaServidor"
        Me.lblFechaServidor.Size = New System.Drawing.Size(0, 13)
        Me.lblFechaServidor.TabIndex = 20
        '
        'lblMensaje
        '
        Me.lblMensaje.AutoSize = True
        Me.lblMensaje.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMensaje.ForeColor = System.Drawing.Color.Green
        Me.lblMensaje.Location = New System.Drawing.Point(21, 33)
        Me.lblMensaje.Name = "lblMensaje"
        Me.lblMensaje.Size = New System.Drawing.Size(0, 18)
        Me.lblMensaje.TabIndex = 19
        '
        'cmbSalir
        '
        Me.cmbSalir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSalir.ForeColor = System.Drawing.Color.Red
        Me.cmbSalir.Location = New System.Drawing.Point(97, 285)
        Me.cmbSalir.Name = "cmbSalir"
        Me.cmbSalir.Size = New System.Drawing.Size(89, 41)
        Me.cmbSalir.TabIndex = 18
        Me.cmbSalir.TabStop = False
        Me.cmbSalir.Text = "Salir"
        Me.cmbSalir.UseVisualStyleBackColor = True
        '
        'cmbProblemas
        '
        Me.cmbProblemas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbProblemas.ForeColor = System.Drawing.Color.Red
        Me.cmbProblemas.Location = New System.Drawing.Point(97, 193)
        Me.cmbProblemas.Name = "cmbProblemas"
        Me.cmbProblemas.Size = New System.Drawing.Size(89, 41)
        Me.cmbProblemas.TabIndex = 17
        Me.cmbProblemas.TabStop = False
        Me.cmbProblemas.Text = "Solictar soporte"
        Me.cmbProblemas.UseVisualStyleBackColor = True
        '
        'cmbVolverConectar
        '
        Me.cmbVolverConectar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbVolverConectar.ForeColor = System.Drawing.Color.Red
        Me.cmbVolverConectar.Location = New System.Drawing.Point(97, 146)
        Me.cmbVolverConectar.Name = "cmbVolverConectar"
        Me.cmbVolverConectar.Size = New System.Drawing.Size(89, 41)
        Me.cmbVolverConectar.TabIndex = 16
        Me.cmbVolverConectar.TabStop = False
        Me.cmbVolverConectar.Text = "Conectar de Nuevo"
        Me.cmbVolverConectar.UseVisualStyleBackColor = True
        Me.cmbVolverConectar.Visible = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(990, 742)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.WebBrowser2)
        Me.Controls.Add(Me.lblPrueba)
        Me.Controls.Add(Me.cmdRefrescar)
        Me.Controls.Add(Me.cmdSalidaTodos)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.cmdSalidaReservaConsecutiva)
        Me.Controls.Add(Me.cmdProximoTurno)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.WebBrowser1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.Text = "1. Ingreso a Escritorio Remoto"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents WebBrowser1 As WebBrowser
    Friend WithEvents Timer1 As Timer
    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents cmdProximoTurno As Button
    Friend WithEvents cmdSalidaReservaConsecutiva As Button
    Friend WithEvents Button3 As Button
    Friend WithEvents cmdSalidaTodos As Button
    Friend WithEvents cmdRefrescar As Button
    Friend WithEvents lblPrueba As Label
    Friend WithEvents WebBrowser2 As WebBrowser
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents lblMensaje As Label
    Friend WithEvents cmbSalir As Button
    Friend WithEvents cmbProblemas As Button
    Friend WithEvents cmbVolverConectar As Button
    Friend WithEvents lblFechaServidor As Label
    Friend WithEvents Button4 As Button
End Class
