<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Browse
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
        Me.wbViev = New Microsoft.Web.WebView2.WinForms.WebView2()
        CType(Me.wbViev, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'wbViev
        '
        Me.wbViev.AllowExternalDrop = True
        Me.wbViev.CreationProperties = Nothing
        Me.wbViev.DefaultBackgroundColor = System.Drawing.Color.White
        Me.wbViev.Dock = System.Windows.Forms.DockStyle.Fill
        Me.wbViev.Location = New System.Drawing.Point(0, 0)
        Me.wbViev.Name = "wbViev"
        Me.wbViev.Size = New System.Drawing.Size(800, 450)
        Me.wbViev.TabIndex = 0
        Me.wbViev.ZoomFactor = 1.0R
        '
        'F_Browse
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Controls.Add(Me.wbViev)
        Me.Name = "F_Browse"
        Me.Text = "Справка"
        CType(Me.wbViev, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents wbViev As Microsoft.Web.WebView2.WinForms.WebView2
End Class
