Namespace TelmeTo
Public Class UC_Browser
    Public Property SelectedPath As String = "" 'Current Path

    ''' <summary>
    ''' Event SelectedPathChanged
    ''' </summary>
    Public Event SelectedPathChanged(NewPath As String)
    ''' <summary>
    ''' Event RemoveIcon
    ''' </summary>
    Public Event RemoveIcon()

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        CheckDir(Me)
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub UC_Browser_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Applies the initial view. If neither option is checked, both layout items keep their
        ' designer visibility.
        chkTreeView_CheckedChanged(Nothing, Nothing)
    End Sub
    ''' <summary>
    ''' chkTreeView Check Changed =&gt; load TreeView And Display
    ''' </summary>
    Private Sub chkTreeView_CheckedChanged(sender As Object, e As EventArgs) Handles chkTreeView.CheckedChanged, chkListView.CheckedChanged
        ' Both options share radio group 1 and this handler, so it runs for the unchecked and the
        ' checked button. List view wins if both read checked.
        If chkListView.Checked Then
            LayoutControlItem4.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
            LayoutControlItem3.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
        ElseIf chkTreeView.Checked Then
            LayoutControlItem4.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
            LayoutControlItem3.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        End If
    End Sub
    ''' <summary>
    ''' Event ucTreeview And ucListView Selected Path Changed Sub =&gt; Raise Event SelectedPathChanged
    ''' </summary>
    Private Sub ucTreeView_SelectedPathChanged(NewPath As String) Handles ucListView.SelectedPathChanged, ucTreeView.SelectedPathChanged
        ' Set before raising, so handlers reading SelectedPath see the new value. Either view
        ' overwrites it.
        SelectedPath = NewPath
        RaiseEvent SelectedPathChanged(NewPath)
    End Sub
    ''' <summary>
    ''' ucTreeView Remove Icon =&gt; Raise Event RemoveIcon
    ''' </summary>
    Private Sub ucTreeView_RemoveIcon() Handles ucTreeView.RemoveIcon
        ' Host cannot tell which view asked.
        RaiseEvent RemoveIcon()
    End Sub
    ''' <summary>
    ''' ucListView Remove Icon =&gt; Raise Event RemoveIcon
    ''' </summary>
    Private Sub UcListView_RemoveIcon() Handles ucListView.RemoveIcon
        RaiseEvent RemoveIcon()
    End Sub

End Class
End Namespace
