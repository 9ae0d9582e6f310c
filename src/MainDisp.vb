' Holds the designer-side declarations of the main window form: control fields declared
' WithEvents, three public control arrays and a tab page manager field. The constructor calls
' InitializeComponent before anything else, and Dispose releases the components container before
' handing off to the base form's cleanup.
Option Strict Off
Option Explicit On
Imports System.Drawing.Printing

Imports System.Threading

Imports System.Data.OleDb
Imports System.ComponentModel
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6



<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MainDisp
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers elsewhere in this partial class attach to these labels through
    ''' Handles clauses.
    ''' </summary>
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    ''' <summary>
    ''' The buttons are declared WithEvents too, so Handles clauses can bind their events directly.
    ''' </summary>
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents Button20 As System.Windows.Forms.Button
    ''' <summary>
    ''' These are status strip items rather than form controls.
    ''' </summary>
    Friend WithEvents Lbl_Com1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Lbl_Com2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Lbl_Com3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Lbl_Com4 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Lbl_Com5 As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' The three tab pages that follow are pages of this tab control.
    ''' </summary>
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents CH1Para As System.Windows.Forms.TabPage
    Friend WithEvents CH2Para As System.Windows.Forms.TabPage
    Friend WithEvents TabOther As System.Windows.Forms.TabPage
    Friend WithEvents Menu_Change As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SpaceLabel1 As System.Windows.Forms.ToolStripStatusLabel

#Region "フィールド定義"

    ''' <summary>
    ''' These public arrays stay Nothing until code assigns them, so indexing one before then throws
    ''' a NullReferenceException.
    ''' </summary>
    Public BtnSets As System.Windows.Forms.Button()
    Public Lbls As System.Windows.Forms.Label()
    Public LblTs As System.Windows.Forms.Label()

    ''' <summary>各TabPageのコントロールを管理する</summary>
    Private _tabPageManager As TabPageManager

#End Region

    ''' <summary>
    ''' DebuggerNonUserCode makes the debugger step over this constructor by default.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure base cleanup still runs if disposing the components
        ' container throws.
        Try
            ' The managed container is touched only when disposing is True, which excludes calls
            ' from the finalizer. It may also be Nothing if no component was ever added to it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base Form disposes its child controls and the window handle here.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
