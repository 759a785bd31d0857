<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmExport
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
        Me.components = New System.ComponentModel.Container
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.LblSrcRecCount = New System.Windows.Forms.Label
        Me.BtnLoad = New System.Windows.Forms.Button
        Me.TxbPosSourceInfo = New System.Windows.Forms.TextBox
        Me.ChkListSource = New System.Windows.Forms.CheckedListBox
        Me.TxbPosSource = New System.Windows.Forms.TextBox
        Me.DGVSourcePlus = New System.Windows.Forms.DataGridView
        Me.ErrorProvSource = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.TxbCount = New System.Windows.Forms.TextBox
        Me.BtnExport = New System.Windows.Forms.Button
        Me.BGWPresets = New System.ComponentModel.BackgroundWorker
        Me.GroupBox1.SuspendLayout()
        CType(Me.DGVSourcePlus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.LblSrcRecCount)
        Me.GroupBox1.Controls.Add(Me.BtnLoad)
        Me.GroupBox1.Controls.Add(Me.TxbPosSourceInfo)
        Me.GroupBox1.Controls.Add(Me.ChkListSource)
        Me.GroupBox1.Controls.Add(Me.TxbPosSource)
        Me.GroupBox1.Controls.Add(Me.DGVSourcePlus)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(361, 523)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Fuente"
        '
        'LblSrcRecCount
        '
        Me.LblSrcRecCount.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblSrcRecCount.Location = New System.Drawing.Point(296, 50)
        Me.LblSrcRecCount.Name = "LblSrcRecCount"
        Me.LblSrcRecCount.Size = New System.Drawing.Size(60, 20)
        Me.LblSrcRecCount.TabIndex = 5
        Me.LblSrcRecCount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnLoad
        '
        Me.BtnLoad.Location = New System.Drawing.Point(281, 17)
        Me.BtnLoad.Name = "BtnLoad"
        Me.BtnLoad.Size = New System.Drawing.Size(75, 23)
        Me.BtnLoad.TabIndex = 4
        Me.BtnLoad.Text = "&Cargar"
        Me.BtnLoad.UseVisualStyleBackColor = True
        '
        'TxbPosSourceInfo
        '
        Me.TxbPosSourceInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxbPosSourceInfo.Location = New System.Drawing.Point(7, 52)
        Me.TxbPosSourceInfo.Name = "TxbPosSourceInfo"
        Me.TxbPosSourceInfo.ReadOnly = True
        Me.TxbPosSourceInfo.Size = New System.Drawing.Size(152, 20)
        Me.TxbPosSourceInfo.TabIndex = 4
        '
        'ChkListSource
        '
        Me.ChkListSource.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ChkListSource.CheckOnClick = True
        Me.ChkListSource.FormattingEnabled = True
        Me.ChkListSource.Location = New System.Drawing.Point(7, 78)
        Me.ChkListSource.Name = "ChkListSource"
        Me.ChkListSource.Size = New System.Drawing.Size(349, 107)
        Me.ChkListSource.Sorted = True
        Me.ChkListSource.TabIndex = 3
        '
        'TxbPosSource
        '
        Me.TxbPosSource.Location = New System.Drawing.Point(6, 19)
        Me.TxbPosSource.Name = "TxbPosSource"
        Me.TxbPosSource.Size = New System.Drawing.Size(253, 20)
        Me.TxbPosSource.TabIndex = 1
        '
        'DGVSourcePlus
        '
        Me.DGVSourcePlus.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVSourcePlus.Location = New System.Drawing.Point(6, 191)
        Me.DGVSourcePlus.Name = "DGVSourcePlus"
        Me.DGVSourcePlus.Size = New System.Drawing.Size(349, 326)
        Me.DGVSourcePlus.TabIndex = 0
        '
        'ErrorProvSource
        '
        Me.ErrorProvSource.ContainerControl = Me
        '
        'TxbCount
        '
        Me.TxbCount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxbCount.Location = New System.Drawing.Point(373, 509)
        Me.TxbCount.Name = "TxbCount"
        Me.TxbCount.ReadOnly = True
        Me.TxbCount.Size = New System.Drawing.Size(57, 20)
        Me.TxbCount.TabIndex = 6
        Me.TxbCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'BtnExport
        '
        Me.BtnExport.Location = New System.Drawing.Point(379, 29)
        Me.BtnExport.Name = "BtnExport"
        Me.BtnExport.Size = New System.Drawing.Size(75, 53)
        Me.BtnExport.TabIndex = 7
        Me.BtnExport.Text = "Exportar"
        Me.BtnExport.UseVisualStyleBackColor = True
        '
        'BGWPresets
        '
        Me.BGWPresets.WorkerReportsProgress = True
        Me.BGWPresets.WorkerSupportsCancellation = True
        '
        'FrmExport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(464, 542)
        Me.Controls.Add(Me.BtnExport)
        Me.Controls.Add(Me.TxbCount)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Consolas", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmExport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Exportar POS-B"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.DGVSourcePlus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents LblSrcRecCount As System.Windows.Forms.Label
    Friend WithEvents TxbPosSourceInfo As System.Windows.Forms.TextBox
    Friend WithEvents ChkListSource As System.Windows.Forms.CheckedListBox
    Friend WithEvents TxbPosSource As System.Windows.Forms.TextBox
    Friend WithEvents DGVSourcePlus As System.Windows.Forms.DataGridView
    Friend WithEvents BtnLoad As System.Windows.Forms.Button
    Friend WithEvents ErrorProvSource As System.Windows.Forms.ErrorProvider
    Friend WithEvents TxbCount As System.Windows.Forms.TextBox
    Friend WithEvents BtnExport As System.Windows.Forms.Button
    Friend WithEvents BGWPresets As System.ComponentModel.BackgroundWorker

End Class
