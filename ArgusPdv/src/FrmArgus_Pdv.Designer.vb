<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmArgus_Pdv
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
        Me.TxbCard = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BtnGcLeer = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.TxbNumGc = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxbFecAlta = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxbCashOut = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxbUltMov = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxbSaldoAnt = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxbSaldoGc = New System.Windows.Forms.TextBox()
        Me.DGVGcMovs = New System.Windows.Forms.DataGridView()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxbSKUSvr = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TxbD00 = New System.Windows.Forms.TextBox()
        Me.TxbSaldoRw = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TxbCanjes = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TxbCompras = New System.Windows.Forms.TextBox()
        Me.DGVRwMovs = New System.Windows.Forms.DataGridView()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TxbD09 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TxbD07 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TxbD04 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TxbD02 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TxbD05 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TxbD10 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TxbD08 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxbD06 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TxbD03 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TxbD01 = New System.Windows.Forms.TextBox()
        Me.BtnRwLeer = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.BtnHaCsv = New System.Windows.Forms.Button()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.TxbHaInfo2 = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.TxbHaInfo1 = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TxbHaCorreo = New System.Windows.Forms.TextBox()
        Me.TxbHaCiudad = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.TxbHaTelefono = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.TxbHaCalle = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.TxbHaNombre = New System.Windows.Forms.TextBox()
        Me.BtnHaLeer = New System.Windows.Forms.Button()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TxbNum = New System.Windows.Forms.TextBox()
        Me.TxbLada = New System.Windows.Forms.TextBox()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DGVGcMovs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.DGVRwMovs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'TxbCard
        '
        Me.TxbCard.Location = New System.Drawing.Point(115, 12)
        Me.TxbCard.Name = "TxbCard"
        Me.TxbCard.Size = New System.Drawing.Size(106, 20)
        Me.TxbCard.TabIndex = 0
        Me.TxbCard.Text = "0210010000001000"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(54, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Tarjeta:"
        '
        'BtnGcLeer
        '
        Me.BtnGcLeer.Location = New System.Drawing.Point(6, 19)
        Me.BtnGcLeer.Name = "BtnGcLeer"
        Me.BtnGcLeer.Size = New System.Drawing.Size(75, 23)
        Me.BtnGcLeer.TabIndex = 2
        Me.BtnGcLeer.Text = "Leer Datos"
        Me.BtnGcLeer.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label29)
        Me.GroupBox1.Controls.Add(Me.TxbNumGc)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.TxbFecAlta)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.TxbCashOut)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.TxbUltMov)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.TxbSaldoAnt)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.TxbSaldoGc)
        Me.GroupBox1.Controls.Add(Me.DGVGcMovs)
        Me.GroupBox1.Controls.Add(Me.BtnGcLeer)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 38)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(235, 366)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Giftcards"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(91, 24)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(25, 13)
        Me.Label29.TabIndex = 17
        Me.Label29.Text = "Num"
        '
        'TxbNumGc
        '
        Me.TxbNumGc.Location = New System.Drawing.Point(122, 22)
        Me.TxbNumGc.Name = "TxbNumGc"
        Me.TxbNumGc.Size = New System.Drawing.Size(106, 20)
        Me.TxbNumGc.TabIndex = 16
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(14, 160)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(67, 13)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "Fecha Alta"
        '
        'TxbFecAlta
        '
        Me.TxbFecAlta.Location = New System.Drawing.Point(87, 157)
        Me.TxbFecAlta.Name = "TxbFecAlta"
        Me.TxbFecAlta.Size = New System.Drawing.Size(96, 20)
        Me.TxbFecAlta.TabIndex = 14
        Me.TxbFecAlta.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(32, 134)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(49, 13)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Cashout"
        '
        'TxbCashOut
        '
        Me.TxbCashOut.Location = New System.Drawing.Point(87, 131)
        Me.TxbCashOut.Name = "TxbCashOut"
        Me.TxbCashOut.Size = New System.Drawing.Size(60, 20)
        Me.TxbCashOut.TabIndex = 12
        Me.TxbCashOut.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(14, 108)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(67, 13)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Ultimo Mov"
        '
        'TxbUltMov
        '
        Me.TxbUltMov.Location = New System.Drawing.Point(87, 105)
        Me.TxbUltMov.Name = "TxbUltMov"
        Me.TxbUltMov.Size = New System.Drawing.Size(60, 20)
        Me.TxbUltMov.TabIndex = 10
        Me.TxbUltMov.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(20, 82)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(61, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Saldo Ant"
        '
        'TxbSaldoAnt
        '
        Me.TxbSaldoAnt.Location = New System.Drawing.Point(87, 79)
        Me.TxbSaldoAnt.Name = "TxbSaldoAnt"
        Me.TxbSaldoAnt.Size = New System.Drawing.Size(60, 20)
        Me.TxbSaldoAnt.TabIndex = 8
        Me.TxbSaldoAnt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(44, 56)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(37, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Saldo"
        '
        'TxbSaldoGc
        '
        Me.TxbSaldoGc.Location = New System.Drawing.Point(87, 53)
        Me.TxbSaldoGc.Name = "TxbSaldoGc"
        Me.TxbSaldoGc.Size = New System.Drawing.Size(60, 20)
        Me.TxbSaldoGc.TabIndex = 6
        Me.TxbSaldoGc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'DGVGcMovs
        '
        Me.DGVGcMovs.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVGcMovs.Location = New System.Drawing.Point(6, 186)
        Me.DGVGcMovs.Name = "DGVGcMovs"
        Me.DGVGcMovs.Size = New System.Drawing.Size(222, 173)
        Me.DGVGcMovs.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(395, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(85, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Servidor SKU:"
        '
        'TxbSKUSvr
        '
        Me.TxbSKUSvr.Location = New System.Drawing.Point(486, 15)
        Me.TxbSKUSvr.Name = "TxbSKUSvr"
        Me.TxbSKUSvr.Size = New System.Drawing.Size(193, 20)
        Me.TxbSKUSvr.TabIndex = 4
        Me.TxbSKUSvr.Text = "win7v\sqlexpress,1433"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label30)
        Me.GroupBox2.Controls.Add(Me.Label20)
        Me.GroupBox2.Controls.Add(Me.TxbD00)
        Me.GroupBox2.Controls.Add(Me.TxbSaldoRw)
        Me.GroupBox2.Controls.Add(Me.Label18)
        Me.GroupBox2.Controls.Add(Me.TxbCanjes)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.TxbCompras)
        Me.GroupBox2.Controls.Add(Me.DGVRwMovs)
        Me.GroupBox2.Controls.Add(Me.Label19)
        Me.GroupBox2.Controls.Add(Me.TxbD09)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.TxbD07)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.TxbD04)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.TxbD02)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.TxbD05)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.TxbD10)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.TxbD08)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.TxbD06)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.TxbD03)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.TxbD01)
        Me.GroupBox2.Controls.Add(Me.BtnRwLeer)
        Me.GroupBox2.Location = New System.Drawing.Point(253, 38)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(426, 366)
        Me.GroupBox2.TabIndex = 6
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Rewards"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(114, 24)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(25, 13)
        Me.Label30.TabIndex = 19
        Me.Label30.Text = "Num"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(296, 189)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(43, 13)
        Me.Label20.TabIndex = 42
        Me.Label20.Text = "puntos"
        '
        'TxbD00
        '
        Me.TxbD00.Location = New System.Drawing.Point(145, 22)
        Me.TxbD00.Name = "TxbD00"
        Me.TxbD00.Size = New System.Drawing.Size(106, 20)
        Me.TxbD00.TabIndex = 18
        '
        'TxbSaldoRw
        '
        Me.TxbSaldoRw.Location = New System.Drawing.Point(339, 186)
        Me.TxbSaldoRw.Name = "TxbSaldoRw"
        Me.TxbSaldoRw.Size = New System.Drawing.Size(80, 20)
        Me.TxbSaldoRw.TabIndex = 41
        Me.TxbSaldoRw.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(153, 189)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(43, 13)
        Me.Label18.TabIndex = 40
        Me.Label18.Text = "canjes"
        '
        'TxbCanjes
        '
        Me.TxbCanjes.Location = New System.Drawing.Point(196, 186)
        Me.TxbCanjes.Name = "TxbCanjes"
        Me.TxbCanjes.Size = New System.Drawing.Size(80, 20)
        Me.TxbCanjes.TabIndex = 39
        Me.TxbCanjes.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(6, 189)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(49, 13)
        Me.Label17.TabIndex = 38
        Me.Label17.Text = "compras"
        '
        'TxbCompras
        '
        Me.TxbCompras.Location = New System.Drawing.Point(55, 186)
        Me.TxbCompras.Name = "TxbCompras"
        Me.TxbCompras.Size = New System.Drawing.Size(80, 20)
        Me.TxbCompras.TabIndex = 37
        Me.TxbCompras.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'DGVRwMovs
        '
        Me.DGVRwMovs.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVRwMovs.Location = New System.Drawing.Point(9, 209)
        Me.DGVRwMovs.Name = "DGVRwMovs"
        Me.DGVRwMovs.Size = New System.Drawing.Size(411, 150)
        Me.DGVRwMovs.TabIndex = 16
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(153, 160)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(37, 13)
        Me.Label19.TabIndex = 36
        Me.Label19.Text = "nota2"
        '
        'TxbD09
        '
        Me.TxbD09.Location = New System.Drawing.Point(196, 157)
        Me.TxbD09.Name = "TxbD09"
        Me.TxbD09.Size = New System.Drawing.Size(80, 20)
        Me.TxbD09.TabIndex = 35
        Me.TxbD09.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(210, 134)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(55, 13)
        Me.Label14.TabIndex = 34
        Me.Label14.Text = "persona2"
        '
        'TxbD07
        '
        Me.TxbD07.Location = New System.Drawing.Point(265, 131)
        Me.TxbD07.Name = "TxbD07"
        Me.TxbD07.Size = New System.Drawing.Size(154, 20)
        Me.TxbD07.TabIndex = 33
        Me.TxbD07.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(222, 82)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(43, 13)
        Me.Label15.TabIndex = 32
        Me.Label15.Text = "Ciudad"
        '
        'TxbD04
        '
        Me.TxbD04.Location = New System.Drawing.Point(265, 79)
        Me.TxbD04.Name = "TxbD04"
        Me.TxbD04.Size = New System.Drawing.Size(154, 20)
        Me.TxbD04.TabIndex = 31
        Me.TxbD04.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(210, 56)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(55, 13)
        Me.Label16.TabIndex = 30
        Me.Label16.Text = "Telefono"
        '
        'TxbD02
        '
        Me.TxbD02.Location = New System.Drawing.Point(265, 53)
        Me.TxbD02.Name = "TxbD02"
        Me.TxbD02.Size = New System.Drawing.Size(154, 20)
        Me.TxbD02.TabIndex = 29
        Me.TxbD02.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(12, 108)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(43, 13)
        Me.Label10.TabIndex = 28
        Me.Label10.Text = "correo"
        '
        'TxbD05
        '
        Me.TxbD05.Location = New System.Drawing.Point(55, 105)
        Me.TxbD05.Name = "TxbD05"
        Me.TxbD05.Size = New System.Drawing.Size(297, 20)
        Me.TxbD05.TabIndex = 27
        Me.TxbD05.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(296, 160)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(37, 13)
        Me.Label11.TabIndex = 26
        Me.Label11.Text = "nota3"
        '
        'TxbD10
        '
        Me.TxbD10.Location = New System.Drawing.Point(339, 157)
        Me.TxbD10.Name = "TxbD10"
        Me.TxbD10.Size = New System.Drawing.Size(80, 20)
        Me.TxbD10.TabIndex = 25
        Me.TxbD10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(12, 160)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(37, 13)
        Me.Label13.TabIndex = 24
        Me.Label13.Text = "nota1"
        '
        'TxbD08
        '
        Me.TxbD08.Location = New System.Drawing.Point(55, 157)
        Me.TxbD08.Name = "TxbD08"
        Me.TxbD08.Size = New System.Drawing.Size(80, 20)
        Me.TxbD08.TabIndex = 23
        Me.TxbD08.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(0, 134)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(55, 13)
        Me.Label9.TabIndex = 22
        Me.Label9.Text = "persona1"
        '
        'TxbD06
        '
        Me.TxbD06.Location = New System.Drawing.Point(55, 131)
        Me.TxbD06.Name = "TxbD06"
        Me.TxbD06.Size = New System.Drawing.Size(154, 20)
        Me.TxbD06.TabIndex = 21
        Me.TxbD06.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 82)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(37, 13)
        Me.Label8.TabIndex = 20
        Me.Label8.Text = "Calle"
        '
        'TxbD03
        '
        Me.TxbD03.Location = New System.Drawing.Point(55, 79)
        Me.TxbD03.Name = "TxbD03"
        Me.TxbD03.Size = New System.Drawing.Size(154, 20)
        Me.TxbD03.TabIndex = 19
        Me.TxbD03.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(12, 56)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(43, 13)
        Me.Label12.TabIndex = 18
        Me.Label12.Text = "Nombre"
        '
        'TxbD01
        '
        Me.TxbD01.Location = New System.Drawing.Point(55, 53)
        Me.TxbD01.Name = "TxbD01"
        Me.TxbD01.Size = New System.Drawing.Size(154, 20)
        Me.TxbD01.TabIndex = 17
        Me.TxbD01.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'BtnRwLeer
        '
        Me.BtnRwLeer.Location = New System.Drawing.Point(6, 19)
        Me.BtnRwLeer.Name = "BtnRwLeer"
        Me.BtnRwLeer.Size = New System.Drawing.Size(75, 23)
        Me.BtnRwLeer.TabIndex = 16
        Me.BtnRwLeer.Text = "Leer Datos"
        Me.BtnRwLeer.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.TxbLada)
        Me.GroupBox3.Controls.Add(Me.BtnHaCsv)
        Me.GroupBox3.Controls.Add(Me.Label27)
        Me.GroupBox3.Controls.Add(Me.TxbHaInfo2)
        Me.GroupBox3.Controls.Add(Me.Label28)
        Me.GroupBox3.Controls.Add(Me.TxbHaInfo1)
        Me.GroupBox3.Controls.Add(Me.Label26)
        Me.GroupBox3.Controls.Add(Me.Label23)
        Me.GroupBox3.Controls.Add(Me.TxbHaCorreo)
        Me.GroupBox3.Controls.Add(Me.TxbHaCiudad)
        Me.GroupBox3.Controls.Add(Me.Label24)
        Me.GroupBox3.Controls.Add(Me.TxbHaTelefono)
        Me.GroupBox3.Controls.Add(Me.Label25)
        Me.GroupBox3.Controls.Add(Me.TxbHaCalle)
        Me.GroupBox3.Controls.Add(Me.Label22)
        Me.GroupBox3.Controls.Add(Me.TxbHaNombre)
        Me.GroupBox3.Controls.Add(Me.BtnHaLeer)
        Me.GroupBox3.Controls.Add(Me.Label21)
        Me.GroupBox3.Controls.Add(Me.TxbNum)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 410)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(667, 189)
        Me.GroupBox3.TabIndex = 7
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "HouseAccounts"
        '
        'BtnHaCsv
        '
        Me.BtnHaCsv.Location = New System.Drawing.Point(585, 16)
        Me.BtnHaCsv.Name = "BtnHaCsv"
        Me.BtnHaCsv.Size = New System.Drawing.Size(75, 23)
        Me.BtnHaCsv.TabIndex = 49
        Me.BtnHaCsv.Text = "Crear Csv"
        Me.BtnHaCsv.UseVisualStyleBackColor = True
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(296, 87)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(37, 13)
        Me.Label27.TabIndex = 48
        Me.Label27.Text = "Info2"
        '
        'TxbHaInfo2
        '
        Me.TxbHaInfo2.Location = New System.Drawing.Point(339, 84)
        Me.TxbHaInfo2.Name = "TxbHaInfo2"
        Me.TxbHaInfo2.Size = New System.Drawing.Size(154, 20)
        Me.TxbHaInfo2.TabIndex = 47
        Me.TxbHaInfo2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(296, 61)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(37, 13)
        Me.Label28.TabIndex = 46
        Me.Label28.Text = "Info1"
        '
        'TxbHaInfo1
        '
        Me.TxbHaInfo1.Location = New System.Drawing.Point(339, 58)
        Me.TxbHaInfo1.Name = "TxbHaInfo1"
        Me.TxbHaInfo1.Size = New System.Drawing.Size(154, 20)
        Me.TxbHaInfo1.TabIndex = 45
        Me.TxbHaInfo1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(79, 165)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(43, 13)
        Me.Label26.TabIndex = 44
        Me.Label26.Text = "correo"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(79, 113)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(43, 13)
        Me.Label23.TabIndex = 38
        Me.Label23.Text = "Ciudad"
        '
        'TxbHaCorreo
        '
        Me.TxbHaCorreo.Location = New System.Drawing.Point(122, 162)
        Me.TxbHaCorreo.Name = "TxbHaCorreo"
        Me.TxbHaCorreo.Size = New System.Drawing.Size(248, 20)
        Me.TxbHaCorreo.TabIndex = 43
        Me.TxbHaCorreo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxbHaCiudad
        '
        Me.TxbHaCiudad.Location = New System.Drawing.Point(122, 110)
        Me.TxbHaCiudad.Name = "TxbHaCiudad"
        Me.TxbHaCiudad.Size = New System.Drawing.Size(154, 20)
        Me.TxbHaCiudad.TabIndex = 37
        Me.TxbHaCiudad.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(67, 139)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(55, 13)
        Me.Label24.TabIndex = 36
        Me.Label24.Text = "Telefono"
        '
        'TxbHaTelefono
        '
        Me.TxbHaTelefono.Location = New System.Drawing.Point(122, 136)
        Me.TxbHaTelefono.Name = "TxbHaTelefono"
        Me.TxbHaTelefono.Size = New System.Drawing.Size(154, 20)
        Me.TxbHaTelefono.TabIndex = 35
        Me.TxbHaTelefono.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(79, 87)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(37, 13)
        Me.Label25.TabIndex = 34
        Me.Label25.Text = "Calle"
        '
        'TxbHaCalle
        '
        Me.TxbHaCalle.Location = New System.Drawing.Point(122, 84)
        Me.TxbHaCalle.Name = "TxbHaCalle"
        Me.TxbHaCalle.Size = New System.Drawing.Size(154, 20)
        Me.TxbHaCalle.TabIndex = 33
        Me.TxbHaCalle.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(79, 61)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(43, 13)
        Me.Label22.TabIndex = 20
        Me.Label22.Text = "Nombre"
        '
        'TxbHaNombre
        '
        Me.TxbHaNombre.Location = New System.Drawing.Point(122, 58)
        Me.TxbHaNombre.Name = "TxbHaNombre"
        Me.TxbHaNombre.Size = New System.Drawing.Size(154, 20)
        Me.TxbHaNombre.TabIndex = 19
        Me.TxbHaNombre.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'BtnHaLeer
        '
        Me.BtnHaLeer.Location = New System.Drawing.Point(153, 17)
        Me.BtnHaLeer.Name = "BtnHaLeer"
        Me.BtnHaLeer.Size = New System.Drawing.Size(75, 23)
        Me.BtnHaLeer.TabIndex = 16
        Me.BtnHaLeer.Text = "Leer Datos"
        Me.BtnHaLeer.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(22, 22)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(49, 13)
        Me.Label21.TabIndex = 9
        Me.Label21.Text = "Numero:"
        '
        'TxbNum
        '
        Me.TxbNum.Location = New System.Drawing.Point(77, 19)
        Me.TxbNum.Name = "TxbNum"
        Me.TxbNum.Size = New System.Drawing.Size(70, 20)
        Me.TxbNum.TabIndex = 8
        Me.TxbNum.Text = "6865550100"
        '
        'TxbLada
        '
        Me.TxbLada.Location = New System.Drawing.Point(591, 54)
        Me.TxbLada.MaxLength = 3
        Me.TxbLada.Name = "TxbLada"
        Me.TxbLada.Size = New System.Drawing.Size(29, 20)
        Me.TxbLada.TabIndex = 50
        Me.TxbLada.Text = "686"
        '
        'FrmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(691, 613)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxbSKUSvr)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxbCard)
        Me.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "FrmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Enlace"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.DGVGcMovs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.DGVRwMovs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TxbCard As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents BtnGcLeer As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents DGVGcMovs As DataGridView
    Friend WithEvents Label2 As Label
    Friend WithEvents TxbSKUSvr As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents TxbCashOut As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents TxbUltMov As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents TxbSaldoAnt As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents TxbSaldoGc As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents TxbFecAlta As TextBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents BtnRwLeer As Button
    Friend WithEvents DGVRwMovs As DataGridView
    Friend WithEvents Label19 As Label
    Friend WithEvents TxbD09 As TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents TxbD07 As TextBox
    Friend WithEvents Label15 As Label
    Friend WithEvents TxbD04 As TextBox
    Friend WithEvents Label16 As Label
    Friend WithEvents TxbD02 As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents TxbD05 As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents TxbD10 As TextBox
    Friend WithEvents Label13 As Label
    Friend WithEvents TxbD08 As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents TxbD06 As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents TxbD03 As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents TxbD01 As TextBox
    Friend WithEvents Label20 As Label
    Friend WithEvents TxbSaldoRw As TextBox
    Friend WithEvents Label18 As Label
    Friend WithEvents TxbCanjes As TextBox
    Friend WithEvents Label17 As Label
    Friend WithEvents TxbCompras As TextBox
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents BtnHaLeer As Button
    Friend WithEvents Label21 As Label
    Friend WithEvents TxbNum As TextBox
    Friend WithEvents Label23 As Label
    Friend WithEvents TxbHaCiudad As TextBox
    Friend WithEvents Label24 As Label
    Friend WithEvents TxbHaTelefono As TextBox
    Friend WithEvents Label25 As Label
    Friend WithEvents TxbHaCalle As TextBox
    Friend WithEvents Label22 As Label
    Friend WithEvents TxbHaNombre As TextBox
    Friend WithEvents Label26 As Label
    Friend WithEvents TxbHaCorreo As TextBox
    Friend WithEvents Label27 As Label
    Friend WithEvents TxbHaInfo2 As TextBox
    Friend WithEvents Label28 As Label
    Friend WithEvents TxbHaInfo1 As TextBox
    Friend WithEvents Label29 As Label
    Friend WithEvents TxbNumGc As TextBox
    Friend WithEvents Label30 As Label
    Friend WithEvents TxbD00 As TextBox
    Friend WithEvents BtnHaCsv As Button
    Friend WithEvents TxbLada As TextBox
End Class
