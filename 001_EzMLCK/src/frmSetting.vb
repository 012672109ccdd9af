' Declares part of a settings form: its panel, label, two check boxes and tooltip, plus private
' fields for a boolean flag, a font size and name, and balloon background and foreground colors.
Imports System.Web
Imports System.Net
Imports System.Data.SQLite

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSetting
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handler methods attach to these controls through Handles clauses.
    ''' </summary>
    Friend WithEvents Note16 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkNowVersionOnly As System.Windows.Forms.CheckBox
    Friend WithEvents chkLogFile As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTipSubject As System.Windows.Forms.ToolTip

    Private PortFG As Boolean

    Private pFontSize As Integer
    Private pFontName As String   'フォント名

    Private pBalloomBackColor As Color    '吹き出し背景色
    Private pBalloomForeColor As Color    '吹き出し文字色

End Class
