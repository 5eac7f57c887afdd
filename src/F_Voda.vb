' Partial form class that holds the form's working state: error and default colors read from
' application settings, edit flags, counters, and public undo and redo stacks of strings. Disposal
' releases the components container and then the base form.
Partial Public Class F_Voda
    Inherits System.Windows.Forms.Form

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    Private ErrColor As Color = My.Settings.ErrColor
    Private DefColor As Color = My.Settings.DefColor
    Private CellColor As Color = Color.White
    Dim BolOpenTable As Boolean = False
    Dim GilzaDataEdit As Boolean = False
    Dim validCM As String = ""
    Dim _pd6Height As Integer = 110
    Dim diametr As Decimal
    Dim countData As Integer
    Dim countVybor As Integer
    Dim countBS As Integer
    Dim countItog As Integer
    Public undoStack As New Stack(Of String)
    Public redoStack As New Stack(Of String)
    Dim txtUR As New TextBox

    Public Sub New()
        InitializeComponent()
    End Sub

    'Форма переопределяет dispose для очистки списка компонентов.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes sure the base form is disposed even if releasing the components
        ' throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
