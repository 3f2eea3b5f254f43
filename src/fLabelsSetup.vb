' Partial declaration of a designer-generated form holding its controls and the working state for
' editing a list of labels and a current label. Dispose releases the designer's component
' container and then the current working label, with the base form's cleanup running last.
Imports System.ComponentModel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class fLabelsSetup
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            ' TempCurrentLabel is disposed whenever it is set, whether or not disposing is True,
            ' so LabelClass must implement Dispose.
            If IsNothing(TempCurrentLabel) = False Then
                TempCurrentLabel.Dispose()
            End If
        Finally
            ' Being in Finally, the base form's cleanup still runs if disposing the container or
            ' the label throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handler methods bind to these controls' events through Handles clauses.
    ''' </summary>
    Friend WithEvents tPosY As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tAngle As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents stripSelectNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents stripSelectPrevious As System.Windows.Forms.ToolStripButton
    Friend WithEvents tText As System.Windows.Forms.TextBox
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents comboAlignment As System.Windows.Forms.ComboBox
    Friend WithEvents mAddCurrentLabel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents listShapes As System.Windows.Forms.ListBox
    Friend WithEvents lFontName As System.Windows.Forms.Label

    Public Loading As Boolean = True
    Public TempCurrentFlowPicture As New PictureBox
    Public LabelRatio As System.Single = 0.75
    Public TempWorkLabels As New List(Of LabelClass)
    ''' <summary>
    ''' Created along with the form, so Dispose finds it set unless it is later replaced with
    ''' Nothing.
    ''' </summary>
    Public TempCurrentLabel As New LabelClass
    Private TempAllowSelection As Boolean = True
    Private TempCurrentCommand As String
    Private TempOldPosition As Point
    Private TempOldAngle As Single
    Private TempOldWidth As Integer
    Private TempOldHeight As Integer
    Private TempCurrentPosX As Integer
    Private TempCurrentPosY As Integer
    Private TempMouseMovePosX As Integer
    Private TempMouseMovePosY As Integer
    ''' <summary>
    ''' Declared with no type, so it is typed as Object.
    ''' </summary>
    Private TempCutObject

End Class
