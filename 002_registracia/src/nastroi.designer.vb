<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class nastroi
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

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    'Примечание: следующая процедура является обязательной для конструктора форм Windows Forms
    'Для ее изменения используйте конструктор форм Windows Form.  
    'Не изменяйте ее в редакторе исходного кода.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ListColumns = New System.Windows.Forms.ListBox()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnDel = New System.Windows.Forms.Button()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.txtsost1 = New System.Windows.Forms.TextBox()
        Me.txtsost2 = New System.Windows.Forms.TextBox()
        Me.txtsost3 = New System.Windows.Forms.TextBox()
        Me.txtsost4 = New System.Windows.Forms.TextBox()
        Me.btnsost1 = New System.Windows.Forms.Button()
        Me.btnsost2 = New System.Windows.Forms.Button()
        Me.btnsost3 = New System.Windows.Forms.Button()
        Me.btnsost4 = New System.Windows.Forms.Button()
        Me.lblzwet4 = New System.Windows.Forms.Label()
        Me.lblzwet3 = New System.Windows.Forms.Label()
        Me.lblzwet2 = New System.Windows.Forms.Label()
        Me.lblzwet1 = New System.Windows.Forms.Label()
        Me.ToolTipHelp = New System.Windows.Forms.ToolTip(Me.components)
        Me.saveStroka = New System.Windows.Forms.Button()
        Me.saveStolbez = New System.Windows.Forms.Button()
        Me.strokaHeight = New System.Windows.Forms.NumericUpDown()
        Me.strokafont = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.stolbezWidth = New System.Windows.Forms.NumericUpDown()
        Me.stolbezfont = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        CType(Me.strokaHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.strokafont, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stolbezWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stolbezfont, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ListColumns
        '
        Me.ListColumns.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.ListColumns.FormattingEnabled = True
        Me.ListColumns.ItemHeight = 18
        Me.ListColumns.Location = New System.Drawing.Point(12, 7)
        Me.ListColumns.Name = "ListColumns"
        Me.ListColumns.Size = New System.Drawing.Size(132, 238)
        Me.ListColumns.TabIndex = 8
        '
        'btnAdd
        '
        Me.btnAdd.BackColor = System.Drawing.Color.White
        Me.btnAdd.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdd.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnAdd.Location = New System.Drawing.Point(101, 260)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(33, 33)
        Me.btnAdd.TabIndex = 10
        Me.btnAdd.Text = "+"
        Me.ToolTipHelp.SetToolTip(Me.btnAdd, "добавить объект")
        Me.btnAdd.UseVisualStyleBackColor = False
        '
        'btnDel
        '
        Me.btnDel.BackColor = System.Drawing.Color.White
        Me.btnDel.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDel.ForeColor = System.Drawing.Color.Red
        Me.btnDel.Location = New System.Drawing.Point(25, 260)
        Me.btnDel.Name = "btnDel"
        Me.btnDel.Size = New System.Drawing.Size(33, 33)
        Me.btnDel.TabIndex = 9
        Me.btnDel.Text = "-"
        Me.ToolTipHelp.SetToolTip(Me.btnDel, "удалить объект")
        Me.btnDel.UseVisualStyleBackColor = False
        '
        'txtsost1
        '
        Me.txtsost1.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtsost1.Location = New System.Drawing.Point(204, 29)
        Me.txtsost1.MaxLength = 17
        Me.txtsost1.Name = "txtsost1"
        Me.txtsost1.Size = New System.Drawing.Size(140, 27)
        Me.txtsost1.TabIndex = 0
        '
        'txtsost2
        '
        Me.txtsost2.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtsost2.Location = New System.Drawing.Point(204, 79)
        Me.txtsost2.MaxLength = 17
        Me.txtsost2.Name = "txtsost2"
        Me.txtsost2.Size = New System.Drawing.Size(140, 27)
        Me.txtsost2.TabIndex = 2
        '
        'txtsost3
        '
        Me.txtsost3.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtsost3.Location = New System.Drawing.Point(204, 129)
        Me.txtsost3.MaxLength = 17
        Me.txtsost3.Name = "txtsost3"
        Me.txtsost3.Size = New System.Drawing.Size(140, 27)
        Me.txtsost3.TabIndex = 4
        '
        'txtsost4
        '
        Me.txtsost4.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.txtsost4.Location = New System.Drawing.Point(204, 179)
        Me.txtsost4.MaxLength = 17
        Me.txtsost4.Name = "txtsost4"
        Me.txtsost4.Size = New System.Drawing.Size(140, 27)
        Me.txtsost4.TabIndex = 6
        '
        'btnsost1
        '
        Me.btnsost1.BackColor = System.Drawing.Color.White
        Me.btnsost1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.btnsost1.ForeColor = System.Drawing.Color.Green
        Me.btnsost1.Location = New System.Drawing.Point(350, 29)
        Me.btnsost1.Name = "btnsost1"
        Me.btnsost1.Size = New System.Drawing.Size(25, 27)
        Me.btnsost1.TabIndex = 1
        Me.btnsost1.Text = "V"
        Me.ToolTipHelp.SetToolTip(Me.btnsost1, "нажмите для сохранения")
        Me.btnsost1.UseVisualStyleBackColor = False
        '
        'btnsost2
        '
        Me.btnsost2.BackColor = System.Drawing.Color.White
        Me.btnsost2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.btnsost2.ForeColor = System.Drawing.Color.Green
        Me.btnsost2.Location = New System.Drawing.Point(350, 79)
        Me.btnsost2.Name = "btnsost2"
        Me.btnsost2.Size = New System.Drawing.Size(25, 27)
        Me.btnsost2.TabIndex = 3
        Me.btnsost2.Text = "V"
        Me.ToolTipHelp.SetToolTip(Me.btnsost2, "нажмите для сохранения")
        Me.btnsost2.UseVisualStyleBackColor = False
        '
        'btnsost3
        '
        Me.btnsost3.BackColor = System.Drawing.Color.White
        Me.btnsost3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.btnsost3.ForeColor = System.Drawing.Color.Green
        Me.btnsost3.Location = New System.Drawing.Point(350, 129)
        Me.btnsost3.Name = "btnsost3"
        Me.btnsost3.Size = New System.Drawing.Size(25, 27)
        Me.btnsost3.TabIndex = 5
        Me.btnsost3.Text = "V"
        Me.ToolTipHelp.SetToolTip(Me.btnsost3, "нажмите для сохранения")
        Me.btnsost3.UseVisualStyleBackColor = False
        '
        'btnsost4
        '
        Me.btnsost4.BackColor = System.Drawing.Color.White
        Me.btnsost4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.btnsost4.ForeColor = System.Drawing.Color.Green
        Me.btnsost4.Location = New System.Drawing.Point(350, 179)
        Me.btnsost4.Name = "btnsost4"
        Me.btnsost4.Size = New System.Drawing.Size(25, 27)
        Me.btnsost4.TabIndex = 7
        Me.btnsost4.Text = "V"
        Me.ToolTipHelp.SetToolTip(Me.btnsost4, "нажмите для сохранения")
        Me.btnsost4.UseVisualStyleBackColor = False
        '
        'lblzwet4
        '
        Me.lblzwet4.BackColor = My.MySettings.Default.zwet03
        Me.lblzwet4.DataBindings.Add(New System.Windows.Forms.Binding("BackColor", My.MySettings.Default, "zwet03", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.lblzwet4.Location = New System.Drawing.Point(389, 179)
        Me.lblzwet4.Name = "lblzwet4"
        Me.lblzwet4.Size = New System.Drawing.Size(70, 27)
        Me.lblzwet4.TabIndex = 14
        '
        'lblzwet3
        '
        Me.lblzwet3.BackColor = My.MySettings.Default.zwet02
        Me.lblzwet3.DataBindings.Add(New System.Windows.Forms.Binding("BackColor", My.MySettings.Default, "zwet02", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.lblzwet3.Location = New System.Drawing.Point(389, 129)
        Me.lblzwet3.Name = "lblzwet3"
        Me.lblzwet3.Size = New System.Drawing.Size(70, 27)
        Me.lblzwet3.TabIndex = 13
        '
        'lblzwet2
        '
        Me.lblzwet2.BackColor = My.MySettings.Default.zwet01
        Me.lblzwet2.DataBindings.Add(New System.Windows.Forms.Binding("BackColor", My.MySettings.Default, "zwet01", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.lblzwet2.Location = New System.Drawing.Point(389, 79)
        Me.lblzwet2.Name = "lblzwet2"
        Me.lblzwet2.Size = New System.Drawing.Size(70, 27)
        Me.lblzwet2.TabIndex = 12
        '
        'lblzwet1
        '
        Me.lblzwet1.BackColor = My.MySettings.Default.zwet00
        Me.lblzwet1.DataBindings.Add(New System.Windows.Forms.Binding("BackColor", My.MySettings.Default, "zwet00", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.lblzwet1.Location = New System.Drawing.Point(389, 29)
        Me.lblzwet1.Name = "lblzwet1"
        Me.lblzwet1.Size = New System.Drawing.Size(70, 27)
        Me.lblzwet1.TabIndex = 11
        '
        'saveStroka
        '
        Me.saveStroka.BackColor = System.Drawing.Color.White
        Me.saveStroka.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.saveStroka.ForeColor = System.Drawing.Color.Green
        Me.saveStroka.Location = New System.Drawing.Point(435, 236)
        Me.saveStroka.Name = "saveStroka"
        Me.saveStroka.Size = New System.Drawing.Size(25, 27)
        Me.saveStroka.TabIndex = 17
        Me.saveStroka.Text = "V"
        Me.ToolTipHelp.SetToolTip(Me.saveStroka, "нажмите для сохранения")
        Me.saveStroka.UseVisualStyleBackColor = False
        '
        'saveStolbez
        '
        Me.saveStolbez.BackColor = System.Drawing.Color.White
        Me.saveStolbez.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.saveStolbez.ForeColor = System.Drawing.Color.Green
        Me.saveStolbez.Location = New System.Drawing.Point(435, 290)
        Me.saveStolbez.Name = "saveStolbez"
        Me.saveStolbez.Size = New System.Drawing.Size(25, 27)
        Me.saveStolbez.TabIndex = 22
        Me.saveStolbez.Text = "V"
        Me.ToolTipHelp.SetToolTip(Me.saveStolbez, "нажмите для сохранения")
        Me.saveStolbez.UseVisualStyleBackColor = False
        '
        'strokaHeight
        '
        Me.strokaHeight.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.strokaHeight.Location = New System.Drawing.Point(265, 236)
        Me.strokaHeight.Maximum = New Decimal(New Integer() {35, 0, 0, 0})
        Me.strokaHeight.Minimum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.strokaHeight.Name = "strokaHeight"
        Me.strokaHeight.Size = New System.Drawing.Size(60, 26)
        Me.strokaHeight.TabIndex = 15
        Me.strokaHeight.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'strokafont
        '
        Me.strokafont.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.strokafont.Location = New System.Drawing.Point(356, 236)
        Me.strokafont.Maximum = New Decimal(New Integer() {22, 0, 0, 0})
        Me.strokafont.Minimum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.strokafont.Name = "strokafont"
        Me.strokafont.Size = New System.Drawing.Size(60, 26)
        Me.strokafont.TabIndex = 16
        Me.strokafont.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label1.Location = New System.Drawing.Point(180, 245)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 18)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "Строка"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label2.Location = New System.Drawing.Point(170, 294)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(71, 18)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "Столбец"
        '
        'stolbezWidth
        '
        Me.stolbezWidth.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.stolbezWidth.Location = New System.Drawing.Point(265, 291)
        Me.stolbezWidth.Minimum = New Decimal(New Integer() {25, 0, 0, 0})
        Me.stolbezWidth.Name = "stolbezWidth"
        Me.stolbezWidth.Size = New System.Drawing.Size(60, 26)
        Me.stolbezWidth.TabIndex = 20
        Me.stolbezWidth.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'stolbezfont
        '
        Me.stolbezfont.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.stolbezfont.Location = New System.Drawing.Point(356, 291)
        Me.stolbezfont.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.stolbezfont.Minimum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.stolbezfont.Name = "stolbezfont"
        Me.stolbezfont.Size = New System.Drawing.Size(60, 26)
        Me.stolbezfont.TabIndex = 21
        Me.stolbezfont.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(274, 220)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(44, 13)
        Me.Label3.TabIndex = 23
        Me.Label3.Text = "высота"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(340, 220)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(87, 13)
        Me.Label4.TabIndex = 24
        Me.Label4.Text = "размер шрифта"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(340, 275)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(87, 13)
        Me.Label5.TabIndex = 25
        Me.Label5.Text = "размер шрифта"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(274, 275)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(45, 13)
        Me.Label6.TabIndex = 26
        Me.Label6.Text = "ширина"
        '
        'nastroi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(481, 342)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.saveStolbez)
        Me.Controls.Add(Me.stolbezfont)
        Me.Controls.Add(Me.stolbezWidth)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.saveStroka)
        Me.Controls.Add(Me.strokafont)
        Me.Controls.Add(Me.strokaHeight)
        Me.Controls.Add(Me.btnsost4)
        Me.Controls.Add(Me.btnsost3)
        Me.Controls.Add(Me.btnsost2)
        Me.Controls.Add(Me.btnsost1)
        Me.Controls.Add(Me.txtsost4)
        Me.Controls.Add(Me.txtsost3)
        Me.Controls.Add(Me.txtsost2)
        Me.Controls.Add(Me.txtsost1)
        Me.Controls.Add(Me.lblzwet4)
        Me.Controls.Add(Me.lblzwet3)
        Me.Controls.Add(Me.lblzwet2)
        Me.Controls.Add(Me.lblzwet1)
        Me.Controls.Add(Me.btnDel)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.ListColumns)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "nastroi"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Настройка параметров"
        CType(Me.strokaHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.strokafont, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stolbezWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stolbezfont, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ListColumns As System.Windows.Forms.ListBox
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnDel As System.Windows.Forms.Button
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents lblzwet1 As System.Windows.Forms.Label
    Friend WithEvents lblzwet2 As System.Windows.Forms.Label
    Friend WithEvents lblzwet3 As System.Windows.Forms.Label
    Friend WithEvents lblzwet4 As System.Windows.Forms.Label
    Friend WithEvents txtsost1 As System.Windows.Forms.TextBox
    Friend WithEvents txtsost2 As System.Windows.Forms.TextBox
    Friend WithEvents txtsost3 As System.Windows.Forms.TextBox
    Friend WithEvents txtsost4 As System.Windows.Forms.TextBox
    Friend WithEvents btnsost1 As System.Windows.Forms.Button
    Friend WithEvents btnsost2 As System.Windows.Forms.Button
    Friend WithEvents btnsost3 As System.Windows.Forms.Button
    Friend WithEvents btnsost4 As System.Windows.Forms.Button
    Friend WithEvents ToolTipHelp As System.Windows.Forms.ToolTip
    Friend WithEvents strokaHeight As System.Windows.Forms.NumericUpDown
    Friend WithEvents strokafont As System.Windows.Forms.NumericUpDown
    Friend WithEvents saveStroka As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents stolbezWidth As System.Windows.Forms.NumericUpDown
    Friend WithEvents stolbezfont As System.Windows.Forms.NumericUpDown
    Friend WithEvents saveStolbez As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
