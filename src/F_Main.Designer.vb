<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class F_Main
    Inherits System.Windows.Forms.Form

    'Форма переопределяет dispose для очистки списка компонентов.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Main))
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.tsMain = New System.Windows.Forms.MenuStrip()
        Me.mnuVKK = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuVVK = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPB = New System.Windows.Forms.ToolStripMenuItem()
        Me.ПоддержатьПроектToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuData = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblTime = New System.Windows.Forms.ToolStripMenuItem()
        Me.СправкаToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmLic = New System.Windows.Forms.Timer(Me.components)
        Me.lblUserError = New System.Windows.Forms.Label()
        Me.tsMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'tsMain
        '
        Me.tsMain.BackColor = System.Drawing.Color.DimGray
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuVKK, Me.mnuVVK, Me.mnuPB, Me.ПоддержатьПроектToolStripMenuItem, Me.mnuData, Me.lblTime, Me.СправкаToolStripMenuItem})
        Me.tsMain.Location = New System.Drawing.Point(0, 0)
        Me.tsMain.Name = "tsMain"
        Me.tsMain.Size = New System.Drawing.Size(1086, 24)
        Me.tsMain.TabIndex = 4
        Me.tsMain.Text = "MenuStrip1"
        '
        'mnuVKK
        '
        Me.mnuVKK.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.mnuVKK.Name = "mnuVKK"
        Me.mnuVKK.Size = New System.Drawing.Size(172, 20)
        Me.mnuVKK.Text = "Канализационные колодцы"
        '
        'mnuVVK
        '
        Me.mnuVVK.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.mnuVVK.Name = "mnuVVK"
        Me.mnuVVK.Size = New System.Drawing.Size(160, 20)
        Me.mnuVVK.Text = "Водопроводные колодцы"
        '
        'mnuPB
        '
        Me.mnuPB.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.mnuPB.Name = "mnuPB"
        Me.mnuPB.Size = New System.Drawing.Size(144, 20)
        Me.mnuPB.Text = "Полимерно-бетонные"
        '
        'ПоддержатьПроектToolStripMenuItem
        '
        Me.ПоддержатьПроектToolStripMenuItem.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ПоддержатьПроектToolStripMenuItem.Image = My.Resources.Resources.donate1
        Me.ПоддержатьПроектToolStripMenuItem.Name = "ПоддержатьПроектToolStripMenuItem"
        Me.ПоддержатьПроектToolStripMenuItem.Size = New System.Drawing.Size(175, 20)
        Me.ПоддержатьПроектToolStripMenuItem.Text = "Регистрация / поддержка"
        '
        'mnuData
        '
        Me.mnuData.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.mnuData.Name = "mnuData"
        Me.mnuData.Size = New System.Drawing.Size(43, 20)
        Me.mnuData.Text = "Data"
        '
        'lblTime
        '
        Me.lblTime.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.lblTime.BackColor = System.Drawing.Color.Transparent
        Me.lblTime.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTime.Name = "lblTime"
        Me.lblTime.Size = New System.Drawing.Size(25, 20)
        Me.lblTime.Text = "1"
        '
        'СправкаToolStripMenuItem
        '
        Me.СправкаToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.СправкаToolStripMenuItem.Name = "СправкаToolStripMenuItem"
        Me.СправкаToolStripMenuItem.Size = New System.Drawing.Size(65, 20)
        Me.СправкаToolStripMenuItem.Text = "Справка"
        '
        'tmLic
        '
        Me.tmLic.Interval = 1000
        '
        'lblUserError
        '
        Me.lblUserError.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblUserError.AutoSize = True
        Me.lblUserError.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblUserError.ForeColor = System.Drawing.Color.Red
        Me.lblUserError.Location = New System.Drawing.Point(604, 35)
        Me.lblUserError.Name = "lblUserError"
        Me.lblUserError.Size = New System.Drawing.Size(470, 20)
        Me.lblUserError.TabIndex = 15
        Me.lblUserError.Text = "Лицензия не имеет отношения к данному компьютеру"
        Me.lblUserError.Visible = False
        '
        'F_Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1086, 537)
        Me.Controls.Add(Me.lblUserError)
        Me.Controls.Add(Me.tsMain)
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.tsMain
        Me.Name = "F_Main"
        Me.Text = "Выборка сборных железобетонных элементов колодцев"
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents tsMain As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuVKK As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuVVK As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ПоддержатьПроектToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmLic As System.Windows.Forms.Timer
    Friend WithEvents mnuPB As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuData As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblTime As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblUserError As System.Windows.Forms.Label
    Friend WithEvents СправкаToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
