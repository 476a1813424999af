<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class forma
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(forma))
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.datado = New System.Windows.Forms.DateTimePicker()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.dataot = New System.Windows.Forms.DateTimePicker()
        Me.tekmes = New System.Windows.Forms.ComboBox()
        Me.god = New System.Windows.Forms.NumericUpDown()
        Me.nomer = New System.Windows.Forms.ComboBox()
        Me.sost = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.calendarleft = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblLink = New System.Windows.Forms.LinkLabel()
        Me.btnupdate = New System.Windows.Forms.Button()
        Me.lblsost = New System.Windows.Forms.Label()
        Me.lblName = New System.Windows.Forms.Label()
        Me.lblData = New System.Windows.Forms.Label()
        Me.lblNomer = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.МенюToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ВыбратьФайлToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ЭкспортВExcelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ЭкспортВHTMLToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ГрафикЗаГодToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ПоискВКомментарияхToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.НастройкаToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.FolderOtkr = New System.Windows.Forms.FolderBrowserDialog()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.opfile = New System.Windows.Forms.OpenFileDialog()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.god, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView1.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Sunken
        Me.DataGridView1.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Transparent
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView1.EnableHeadersVisualStyles = False
        Me.DataGridView1.GridColor = System.Drawing.Color.Black
        Me.DataGridView1.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.DataGridView1.RowHeadersWidth = 25
        Me.DataGridView1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView1.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView1.Size = New System.Drawing.Size(699, 667)
        Me.DataGridView1.TabIndex = 0
        '
        'datado
        '
        Me.datado.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.datado.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.datado.Location = New System.Drawing.Point(47, 231)
        Me.datado.MaxDate = New Date(2050, 12, 31, 0, 0, 0, 0)
        Me.datado.MinDate = New Date(2010, 1, 1, 0, 0, 0, 0)
        Me.datado.Name = "datado"
        Me.datado.Size = New System.Drawing.Size(120, 26)
        Me.datado.TabIndex = 4
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(38, 380)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(140, 27)
        Me.Button1.TabIndex = 7
        Me.Button1.Text = "Совершить операцию"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'dataot
        '
        Me.dataot.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.dataot.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dataot.Location = New System.Drawing.Point(47, 179)
        Me.dataot.MaxDate = New Date(2050, 12, 31, 0, 0, 0, 0)
        Me.dataot.MinDate = New Date(2010, 1, 1, 0, 0, 0, 0)
        Me.dataot.Name = "dataot"
        Me.dataot.Size = New System.Drawing.Size(120, 26)
        Me.dataot.TabIndex = 3
        Me.dataot.Value = New Date(2010, 1, 1, 0, 0, 0, 0)
        '
        'tekmes
        '
        Me.tekmes.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.tekmes.FormattingEnabled = True
        Me.tekmes.Items.AddRange(New Object() {"январь", "февраль", "март", "апрель", "май", "июнь", "июль", "август", "сентябрь", "октябрь", "ноябрь", "декабрь"})
        Me.tekmes.Location = New System.Drawing.Point(46, 62)
        Me.tekmes.MaxDropDownItems = 12
        Me.tekmes.Name = "tekmes"
        Me.tekmes.Size = New System.Drawing.Size(120, 26)
        Me.tekmes.TabIndex = 0
        '
        'god
        '
        Me.god.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.god.Location = New System.Drawing.Point(47, 115)
        Me.god.Maximum = New Decimal(New Integer() {2050, 0, 0, 0})
        Me.god.Minimum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.god.Name = "god"
        Me.god.Size = New System.Drawing.Size(120, 26)
        Me.god.TabIndex = 1
        Me.god.Value = New Decimal(New Integer() {2010, 0, 0, 0})
        '
        'nomer
        '
        Me.nomer.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.nomer.FormattingEnabled = True
        Me.nomer.Location = New System.Drawing.Point(17, 283)
        Me.nomer.Name = "nomer"
        Me.nomer.Size = New System.Drawing.Size(180, 26)
        Me.nomer.TabIndex = 5
        '
        'sost
        '
        Me.sost.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.sost.FormattingEnabled = True
        Me.sost.Location = New System.Drawing.Point(17, 334)
        Me.sost.Name = "sost"
        Me.sost.Size = New System.Drawing.Size(180, 26)
        Me.sost.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(34, 94)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(148, 13)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "отображаемые месяц и год"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(60, 163)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(86, 13)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "начальная дата"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(66, 215)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 13)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "конечная дата"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(86, 267)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(43, 13)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "объект"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(36, 318)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(143, 13)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "присваиваемое состояние"
        '
        'calendarleft
        '
        Me.calendarleft.AutoSize = True
        Me.calendarleft.Image = CType(resources.GetObject("calendarleft.Image"), System.Drawing.Image)
        Me.calendarleft.Location = New System.Drawing.Point(172, 142)
        Me.calendarleft.Name = "calendarleft"
        Me.calendarleft.Size = New System.Drawing.Size(37, 33)
        Me.calendarleft.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.calendarleft, "Подвести дату")
        Me.calendarleft.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.lblLink)
        Me.Panel1.Controls.Add(Me.btnupdate)
        Me.Panel1.Controls.Add(Me.lblsost)
        Me.Panel1.Controls.Add(Me.lblName)
        Me.Panel1.Controls.Add(Me.lblData)
        Me.Panel1.Controls.Add(Me.lblNomer)
        Me.Panel1.Controls.Add(Me.calendarleft)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.sost)
        Me.Panel1.Controls.Add(Me.nomer)
        Me.Panel1.Controls.Add(Me.god)
        Me.Panel1.Controls.Add(Me.tekmes)
        Me.Panel1.Controls.Add(Me.dataot)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.datado)
        Me.Panel1.Controls.Add(Me.MenuStrip1)
        Me.Panel1.Location = New System.Drawing.Point(699, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(212, 640)
        Me.Panel1.TabIndex = 19
        '
        'lblLink
        '
        Me.lblLink.ActiveLinkColor = System.Drawing.Color.Tomato
        Me.lblLink.AutoSize = True
        Me.lblLink.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblLink.LinkColor = System.Drawing.Color.OrangeRed
        Me.lblLink.Location = New System.Drawing.Point(27, 606)
        Me.lblLink.Name = "lblLink"
        Me.lblLink.Size = New System.Drawing.Size(155, 24)
        Me.lblLink.TabIndex = 24
        Me.lblLink.TabStop = True
        Me.lblLink.Text = "www.vendor.example"
        Me.lblLink.VisitedLinkColor = System.Drawing.Color.Red
        '
        'btnupdate
        '
        Me.btnupdate.AutoSize = True
        Me.btnupdate.Image = CType(resources.GetObject("btnupdate.Image"), System.Drawing.Image)
        Me.btnupdate.Location = New System.Drawing.Point(172, 28)
        Me.btnupdate.Name = "btnupdate"
        Me.btnupdate.Size = New System.Drawing.Size(37, 33)
        Me.btnupdate.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.btnupdate, "Обновить ( F5 )")
        Me.btnupdate.UseVisualStyleBackColor = True
        '
        'lblsost
        '
        Me.lblsost.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblsost.Location = New System.Drawing.Point(10, 472)
        Me.lblsost.Name = "lblsost"
        Me.lblsost.Size = New System.Drawing.Size(192, 20)
        Me.lblsost.TabIndex = 22
        Me.lblsost.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.lblsost, "состояние")
        '
        'lblName
        '
        Me.lblName.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblName.Location = New System.Drawing.Point(10, 497)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(192, 91)
        Me.lblName.TabIndex = 21
        Me.lblName.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.lblName, "комментарий")
        '
        'lblData
        '
        Me.lblData.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblData.Location = New System.Drawing.Point(10, 447)
        Me.lblData.Name = "lblData"
        Me.lblData.Size = New System.Drawing.Size(192, 20)
        Me.lblData.TabIndex = 20
        Me.lblData.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.lblData, "на дату")
        '
        'lblNomer
        '
        Me.lblNomer.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblNomer.Location = New System.Drawing.Point(10, 422)
        Me.lblNomer.Name = "lblNomer"
        Me.lblNomer.Size = New System.Drawing.Size(192, 20)
        Me.lblNomer.TabIndex = 19
        Me.lblNomer.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.lblNomer, "объект")
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.DimGray
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.МенюToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(212, 24)
        Me.MenuStrip1.TabIndex = 23
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'МенюToolStripMenuItem
        '
        Me.МенюToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ВыбратьФайлToolStripMenuItem, Me.ЭкспортВExcelToolStripMenuItem, Me.ЭкспортВHTMLToolStripMenuItem, Me.ГрафикЗаГодToolStripMenuItem, Me.ПоискВКомментарияхToolStripMenuItem, Me.НастройкаToolStripMenuItem})
        Me.МенюToolStripMenuItem.Name = "МенюToolStripMenuItem"
        Me.МенюToolStripMenuItem.Size = New System.Drawing.Size(53, 20)
        Me.МенюToolStripMenuItem.Text = "Меню"
        '
        'ВыбратьФайлToolStripMenuItem
        '
        Me.ВыбратьФайлToolStripMenuItem.Name = "ВыбратьФайлToolStripMenuItem"
        Me.ВыбратьФайлToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.ВыбратьФайлToolStripMenuItem.Text = "выбрать файл"
        '
        'ЭкспортВExcelToolStripMenuItem
        '
        Me.ЭкспортВExcelToolStripMenuItem.Name = "ЭкспортВExcelToolStripMenuItem"
        Me.ЭкспортВExcelToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.ЭкспортВExcelToolStripMenuItem.Text = "экспорт в Excel"
        '
        'ЭкспортВHTMLToolStripMenuItem
        '
        Me.ЭкспортВHTMLToolStripMenuItem.Name = "ЭкспортВHTMLToolStripMenuItem"
        Me.ЭкспортВHTMLToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.ЭкспортВHTMLToolStripMenuItem.Text = "экспорт в HTML"
        '
        'ГрафикЗаГодToolStripMenuItem
        '
        Me.ГрафикЗаГодToolStripMenuItem.Name = "ГрафикЗаГодToolStripMenuItem"
        Me.ГрафикЗаГодToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.ГрафикЗаГодToolStripMenuItem.Text = "график за год"
        '
        'ПоискВКомментарияхToolStripMenuItem
        '
        Me.ПоискВКомментарияхToolStripMenuItem.Name = "ПоискВКомментарияхToolStripMenuItem"
        Me.ПоискВКомментарияхToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.ПоискВКомментарияхToolStripMenuItem.Text = "поиск в комментариях"
        '
        'НастройкаToolStripMenuItem
        '
        Me.НастройкаToolStripMenuItem.Name = "НастройкаToolStripMenuItem"
        Me.НастройкаToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.НастройкаToolStripMenuItem.Text = "настройка"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar1.Location = New System.Drawing.Point(713, 646)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(185, 17)
        Me.ProgressBar1.TabIndex = 24
        '
        'BackgroundWorker1
        '
        Me.BackgroundWorker1.WorkerReportsProgress = True
        Me.BackgroundWorker1.WorkerSupportsCancellation = True
        '
        'opfile
        '
        Me.opfile.FileName = My.MySettings.Default.fileimya
        Me.opfile.Filter = "база данных Access|*.mdb"
        '
        'forma
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(910, 667)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.ProgressBar1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "forma"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Календарный график регистрации"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.god, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents datado As System.Windows.Forms.DateTimePicker
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents dataot As System.Windows.Forms.DateTimePicker
    Friend WithEvents tekmes As System.Windows.Forms.ComboBox
    Friend WithEvents god As System.Windows.Forms.NumericUpDown
    Friend WithEvents nomer As System.Windows.Forms.ComboBox
    Friend WithEvents sost As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents calendarleft As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblNomer As System.Windows.Forms.Label
    Friend WithEvents lblData As System.Windows.Forms.Label
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents lblsost As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents МенюToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ВыбратьФайлToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ЭкспортВExcelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents opfile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ЭкспортВHTMLToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnupdate As System.Windows.Forms.Button
    Friend WithEvents ГрафикЗаГодToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FolderOtkr As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents ПоискВКомментарияхToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents НастройкаToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents lblLink As System.Windows.Forms.LinkLabel
End Class
