<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class summa
    Inherits System.Windows.Forms.Form

    'Форма переопределяет dispose для очистки списка компонентов.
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

    'Это обязательная для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer


    'Примечание: для последующей процедуры требуется конструктор форм Windows Forms
    'Для ее изменения используйте конструктор форм Windows Form.  
    'Не изменяйте ее в редакторе исходного кода.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(summa))
        Me.opis1 = New System.Windows.Forms.Label
        Me.opis2 = New System.Windows.Forms.Label
        Me.opis3 = New System.Windows.Forms.Label
        Me.chislo1 = New System.Windows.Forms.Label
        Me.chislo2 = New System.Windows.Forms.Label
        Me.chislo3 = New System.Windows.Forms.Label
        Me.grafik = New System.Windows.Forms.PictureBox
        Me.chck1 = New System.Windows.Forms.Label
        Me.chck2 = New System.Windows.Forms.Label
        Me.chck3 = New System.Windows.Forms.Label
        Me.maxlbl = New System.Windows.Forms.Label
        Me.minlbl = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.SvFlDialog = New System.Windows.Forms.SaveFileDialog
        Me.podpis = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.grafik, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'opis1
        '
        Me.opis1.BackColor = System.Drawing.Color.White
        Me.opis1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.opis1.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.opis1.Location = New System.Drawing.Point(15, 290)
        Me.opis1.Name = "opis1"
        Me.opis1.Size = New System.Drawing.Size(250, 35)
        Me.opis1.TabIndex = 1
        Me.opis1.Text = "инфо"
        Me.opis1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'opis2
        '
        Me.opis2.BackColor = System.Drawing.Color.White
        Me.opis2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.opis2.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.opis2.Location = New System.Drawing.Point(15, 325)
        Me.opis2.Name = "opis2"
        Me.opis2.Size = New System.Drawing.Size(250, 35)
        Me.opis2.TabIndex = 2
        Me.opis2.Text = "инфо"
        Me.opis2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'opis3
        '
        Me.opis3.BackColor = System.Drawing.Color.White
        Me.opis3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.opis3.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.opis3.Location = New System.Drawing.Point(15, 360)
        Me.opis3.Name = "opis3"
        Me.opis3.Size = New System.Drawing.Size(250, 35)
        Me.opis3.TabIndex = 3
        Me.opis3.Text = "инфо"
        Me.opis3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chislo1
        '
        Me.chislo1.BackColor = System.Drawing.Color.White
        Me.chislo1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.chislo1.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.chislo1.Location = New System.Drawing.Point(325, 290)
        Me.chislo1.Name = "chislo1"
        Me.chislo1.Size = New System.Drawing.Size(80, 35)
        Me.chislo1.TabIndex = 4
        Me.chislo1.Text = "0"
        Me.chislo1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chislo2
        '
        Me.chislo2.BackColor = System.Drawing.Color.White
        Me.chislo2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.chislo2.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.chislo2.Location = New System.Drawing.Point(325, 325)
        Me.chislo2.Name = "chislo2"
        Me.chislo2.Size = New System.Drawing.Size(80, 35)
        Me.chislo2.TabIndex = 5
        Me.chislo2.Text = "0"
        Me.chislo2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chislo3
        '
        Me.chislo3.BackColor = System.Drawing.Color.White
        Me.chislo3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.chislo3.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.chislo3.Location = New System.Drawing.Point(325, 360)
        Me.chislo3.Name = "chislo3"
        Me.chislo3.Size = New System.Drawing.Size(80, 35)
        Me.chislo3.TabIndex = 6
        Me.chislo3.Text = "0"
        Me.chislo3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grafik
        '
        Me.grafik.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.grafik.Location = New System.Drawing.Point(21, 12)
        Me.grafik.Name = "grafik"
        Me.grafik.Size = New System.Drawing.Size(486, 240)
        Me.grafik.TabIndex = 7
        Me.grafik.TabStop = False
        '
        'chck1
        '
        Me.chck1.BackColor = System.Drawing.Color.White
        Me.chck1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.chck1.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.chck1.Location = New System.Drawing.Point(265, 290)
        Me.chck1.Name = "chck1"
        Me.chck1.Size = New System.Drawing.Size(60, 35)
        Me.chck1.TabIndex = 8
        Me.chck1.Text = "V"
        Me.chck1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chck2
        '
        Me.chck2.BackColor = System.Drawing.Color.White
        Me.chck2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.chck2.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.chck2.Location = New System.Drawing.Point(265, 325)
        Me.chck2.Name = "chck2"
        Me.chck2.Size = New System.Drawing.Size(60, 35)
        Me.chck2.TabIndex = 9
        Me.chck2.Text = "V"
        Me.chck2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chck3
        '
        Me.chck3.BackColor = System.Drawing.Color.White
        Me.chck3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.chck3.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.chck3.Location = New System.Drawing.Point(265, 360)
        Me.chck3.Name = "chck3"
        Me.chck3.Size = New System.Drawing.Size(60, 35)
        Me.chck3.TabIndex = 10
        Me.chck3.Text = "V"
        Me.chck3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'maxlbl
        '
        Me.maxlbl.AutoSize = True
        Me.maxlbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.maxlbl.Location = New System.Drawing.Point(510, 9)
        Me.maxlbl.Name = "maxlbl"
        Me.maxlbl.Size = New System.Drawing.Size(20, 24)
        Me.maxlbl.TabIndex = 11
        Me.maxlbl.Text = "0"
        '
        'minlbl
        '
        Me.minlbl.AutoSize = True
        Me.minlbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.minlbl.Location = New System.Drawing.Point(510, 230)
        Me.minlbl.Name = "minlbl"
        Me.minlbl.Size = New System.Drawing.Size(20, 24)
        Me.minlbl.TabIndex = 12
        Me.minlbl.Text = "0"
        '
        'Button1
        '
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Button1.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(440, 325)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(67, 64)
        Me.Button1.TabIndex = 13
        Me.ToolTip1.SetToolTip(Me.Button1, "Сохранить в файл")
        Me.Button1.UseVisualStyleBackColor = True
        '
        'SvFlDialog
        '
        Me.SvFlDialog.Filter = "jpg|*.jpg|bmp|*.bmp"
        '
        'podpis
        '
        Me.podpis.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.podpis.Location = New System.Drawing.Point(17, 255)
        Me.podpis.Name = "podpis"
        Me.podpis.Size = New System.Drawing.Size(206, 23)
        Me.podpis.TabIndex = 14
        Me.podpis.Text = "График за год"
        Me.podpis.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'summa
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(554, 416)
        Me.Controls.Add(Me.podpis)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.minlbl)
        Me.Controls.Add(Me.maxlbl)
        Me.Controls.Add(Me.chck3)
        Me.Controls.Add(Me.chck2)
        Me.Controls.Add(Me.chck1)
        Me.Controls.Add(Me.grafik)
        Me.Controls.Add(Me.chislo3)
        Me.Controls.Add(Me.chislo2)
        Me.Controls.Add(Me.chislo1)
        Me.Controls.Add(Me.opis3)
        Me.Controls.Add(Me.opis2)
        Me.Controls.Add(Me.opis1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "summa"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.TopMost = True
        CType(Me.grafik, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents opis1 As System.Windows.Forms.Label
    Friend WithEvents opis2 As System.Windows.Forms.Label
    Friend WithEvents opis3 As System.Windows.Forms.Label
    Friend WithEvents chislo1 As System.Windows.Forms.Label
    Friend WithEvents chislo2 As System.Windows.Forms.Label
    Friend WithEvents chislo3 As System.Windows.Forms.Label
    Friend WithEvents grafik As System.Windows.Forms.PictureBox
    Friend WithEvents chck1 As System.Windows.Forms.Label
    Friend WithEvents chck2 As System.Windows.Forms.Label
    Friend WithEvents chck3 As System.Windows.Forms.Label
    Friend WithEvents maxlbl As System.Windows.Forms.Label
    Friend WithEvents minlbl As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents SvFlDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents podpis As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip


End Class
