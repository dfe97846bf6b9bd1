Imports TelmeTo.FontLib
Imports TelmeTo.Utils
Imports System.Data.SQLite
Imports TelvaLin.GridView
Imports TelmeTo.Imaging
Imports DevExpress
Imports DevExpress.XtraLayout.Customization
Imports System.Drawing.Drawing2D

Namespace TelmeTo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class UC_CreateNewIconAdvanced
    Inherits DevExpress.XtraEditors.XtraUserControl

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers declared with Handles bind to these controls. Assigning a new
    ''' instance to one of these fields moves those handlers from the old control to the new one.
    ''' Being Friend, the fields can be reached from anywhere in the assembly, not just this
    ''' control.
    ''' </summary>
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents txtFont As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents cbLocation As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents txtSize As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtColor As DevExpress.XtraEditors.ColorEdit
    Friend WithEvents txtAngle As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents cbFlip As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtLeft As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtTop As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents pbImagePreView As System.Windows.Forms.PictureBox
    Friend WithEvents btnReset As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cbFlipImage As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents chkStretch As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents cbFlipFore As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents txtImagePath As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents cbTemplate As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents txtText As DevExpress.XtraEditors.TextEdit
    Friend WithEvents chkText As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents txtCustomImage As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents chkFolderTemplate As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkMargin As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkCustom As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkImage As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents lblMargin As System.Windows.Forms.Label
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup4 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup5 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup6 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents btnMoveMargin As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txtAdjust As System.Windows.Forms.TextBox
    Friend WithEvents chkAddToDb As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem17 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents msgConfirmReset As TelvaLin.Message.Message
    Friend WithEvents SimpleButton3 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem18 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControl4 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup7 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem15 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem29 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem30 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem31 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControl2 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem20 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem21 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem19 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem25 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem26 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem27 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControl3 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup8 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem22 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem23 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem24 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents GroupControl1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem28 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup9 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup10 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem32 As DevExpress.XtraLayout.LayoutControlItem

    ''' <summary>
    ''' Dim at class level makes these fields private. Until assigned, the Rectangle and Point
    ''' fields are all zero, the Double is 0, and the arrays and connection are Nothing. Code
    ''' reading them must allow for those starting values.
    ''' </summary>
    Dim _previewBounds As Rectangle
    Dim _imageBytes As Byte()
    Dim _previewBytes As Byte() = Nothing
    Dim _dbConnection As SQLiteConnection
    Dim _iconData As Byte() = Nothing
    ''' <summary>
    ''' This stays False until some other code sets it. Handlers that check it can then skip work
    ''' that fires while the control is still being set up.
    ''' </summary>
    Dim _isLoaded As Boolean = False
    Dim _anchorPoint As New Point(0, 0)
    Dim _selectionBounds As Rectangle
    Dim _angleValue As Double = 0
    Dim _mouseOffset As New Point


#Region " New "

    ''' <summary>
    ''' Every control field is Nothing until InitializeComponent runs. Any setup that touches the
    ''' editors, layout items or preview box must come after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Disposing is False when this runs from the finalizer. In that case other managed objects
        ' may already be collected, so the component list is released only on an explicit Dispose.
        ' The Nothing check covers the case where no components were ever added to the container.
        If disposing AndAlso _components IsNot Nothing Then
            _components.Dispose()
        End If
        ' This runs on both paths so the base control always frees its window handle and child
        ' controls. It stays last so that the components are released before the base class tears
        ' itself down.
        MyBase.Dispose(disposing)
    End Sub

#End Region

#Region " Methods "

#End Region

#Region " Event "


#End Region

End Class
End Namespace
