''' <summary>
''' Dialog that records which entry of AssignmentList the user picks, as a zero-based index in
''' Zugriff, which a caller reads after the form closes. OK and double-click both store the first
''' selected index, or -1 when nothing is selected, and then close the form; cancel closes without
''' storing anything.
''' </summary>
Public Class ColumnAssignmentDialog

    Private _Zugriff As Integer

    Property Zugriff() As Integer
        Get
            Return _Zugriff
        End Get
        Set(ByVal value As Integer)
            _Zugriff = value
        End Set
    End Property

    ''' <summary>
    ''' Reads the selection before Me.Close so the value is in place once the form is gone.
    ''' </summary>
    Private Sub btOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OkButton.Click

        If AssignmentList.SelectedItems.Count = 0 Then
            _Zugriff = -1
        Else
            ' Index follows the designer's item order: 0 is "AP", 1 to 4 are "TorreLix 1" to
            ' "TorreLix 4".
            _Zugriff = AssignmentList.SelectedIndices.Item(0)
        End If

        Me.Close()

    End Sub

    Private Sub lvZuordnung_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles AssignmentList.SelectedIndexChanged

        ' This also fires when the selection is cleared, so OK can be clicked with nothing
        ' selected; that case gives -1.
        OkButton.Enabled = True

    End Sub

    Private Sub btAbbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAbbrechen.Click

        ' Zugriff keeps whatever value it held before.
        Me.Close()

    End Sub

    Private Sub lvZuordnung_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles AssignmentList.MouseDoubleClick

        ' Same logic as the OK button, so a double-click acts as select-and-confirm.
        If AssignmentList.SelectedItems.Count = 0 Then
            _Zugriff = -1
        Else
            _Zugriff = AssignmentList.SelectedIndices.Item(0)
        End If

        Me.Close()

    End Sub

    Private Sub Zuordnung_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Builds the window icon from a bitmap resource through its GDI icon handle.
        Me.Icon = Drawing.Icon.FromHandle(My.Resources.Programmsymbol().GetHicon())
    End Sub
End Class
