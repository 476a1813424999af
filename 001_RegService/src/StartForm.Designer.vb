<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StartForm
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        Try
            If Disposing Then
                If Not components Is Nothing Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(Disposing)
        End Try
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StartForm))
        Me.Button1 = New System.Windows.Forms.Button
        Me.svFileDialog = New System.Windows.Forms.SaveFileDialog
        Me.godik = New System.Windows.Forms.NumericUpDown
        Me.Button2 = New System.Windows.Forms.Button
        Me.opFileDialog = New System.Windows.Forms.OpenFileDialog
        Me.Button3 = New System.Windows.Forms.Button
        Me.bgWorker1 = New System.ComponentModel.BackgroundWorker
        CType(Me.godik, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button1.Location = New System.Drawing.Point(224, 91)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(171, 41)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Создать файл базы данных"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'svFileDialog
        '
        Me.svFileDialog.Filter = "файлы баз данных Access (*.mdb)|*.mdb"
        Me.svFileDialog.OverwritePrompt = False
        Me.svFileDialog.Title = "Создание нового файла базы данных"
        '
        'godik
        '
        Me.godik.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.godik.Location = New System.Drawing.Point(106, 18)
        Me.godik.Maximum = New Decimal(New Integer() {2050, 0, 0, 0})
        Me.godik.Minimum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.godik.Name = "godik"
        Me.godik.Size = New System.Drawing.Size(91, 30)
        Me.godik.TabIndex = 1
        Me.godik.Value = New Decimal(New Integer() {2010, 0, 0, 0})
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button2.Location = New System.Drawing.Point(225, 12)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(170, 45)
        Me.Button2.TabIndex = 3
        Me.Button2.Text = "Выбрать файл и добавить в него год"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'opFileDialog
        '
        Me.opFileDialog.FileName = "OpenFileDialog1"
        Me.opFileDialog.Filter = "файлы баз данных Access (*.mdb)|*.mdb"
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button3.Location = New System.Drawing.Point(26, 91)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(171, 41)
        Me.Button3.TabIndex = 4
        Me.Button3.Text = "Задать пароль файлу базы данных"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'StartForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(422, 155)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.godik)
        Me.Controls.Add(Me.Button1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "StartForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Сервис календарного графика регистрации"
        CType(Me.godik, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents svFileDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents godik As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents opFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents bgWorker1 As System.ComponentModel.BackgroundWorker

#End Region
End Class
