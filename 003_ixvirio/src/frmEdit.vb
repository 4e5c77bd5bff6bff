Imports System.ComponentModel


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmEdit
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents brandom As System.Windows.Forms.Button
    Friend WithEvents arpSave As System.Windows.Forms.Button
    Friend WithEvents ArpLoad As System.Windows.Forms.Button
    Friend WithEvents arpLoader As System.Windows.Forms.Panel
    Friend WithEvents larp As System.Windows.Forms.ListView
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents cmbArps As System.Windows.Forms.ComboBox
    Friend WithEvents FlickerButton1 As ixvirio.FlickerButton
    Friend WithEvents FlickerButton2 As ixvirio.FlickerButton
    Friend WithEvents bArp As System.Windows.Forms.Button

    ''' <summary>
    ''' This unsized array stays Nothing until something assigns it. Reading Length or indexing
    ''' before then throws NullReferenceException rather than acting like an empty buffer.
    ''' </summary>
    Private buffer() As Byte
    ''' <summary>
    ''' Because it is typed as Form, only Form members are reachable through this field without a
    ''' cast.
    ''' </summary>
    Private _parent As Form
    ''' <summary>
    ''' Const fields are implicitly Shared and their values are compiled into each use. Every form
    ''' instance sees the same number, and changing it needs a rebuild rather than a runtime
    ''' setting.
    ''' </summary>
    Const _left As Integer = 8
    Const _left2 As Integer = -950

End Class
