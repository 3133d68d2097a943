' A combo box that draws an ImageList image left of each item's text, both in the dropdown rows
' and on the closed control. The constructor reserves a 20-pixel text margin with fixed
' owner-drawn rows, and init stores the list and attaches the draw and repaint handlers. Items
' must be DataRowViews, and image index equals item index.
Imports TsControls

Public Class IconComboBox
    Inherits MultiLineComboBox

    Private il As ImageList
    Public Sub New()
        MyBase.New()
        Me.TextLeftMargin = 20
        Me.DrawMode = DrawMode.OwnerDrawFixed
        Me.ItemHeight = 17
    End Sub
    ''' <summary>
    ''' Each call attaches the handlers again.
    ''' </summary>
    Public Sub init(ByRef imageList As ImageList)
        il = imageList
        AddHandler Me.DrawItem, AddressOf IconComboBox_DrawItem
        AddHandler Me.SelectedIndexChanged, AddressOf IconComboBox_SelectedIndexChanged
    End Sub

    Private Sub IconComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' Forces a repaint so OnPaint draws the icon for the new selection.
        Me.Invalidate()
    End Sub
    Private Sub IconComboBox_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs)
        e.DrawBackground()

        Dim b As Brush = New System.Drawing.SolidBrush(e.ForeColor)

        ' Index is -1 when there is no item to draw, and then only the background is painted.
        If e.Index >= 0 Then
            ' The text starts at x 20 to clear the 16-pixel image drawn at x 2.
            e.Graphics.DrawString(CType(Me.Items(e.Index), Data.DataRowView).Item(Me.DisplayMember).ToString, e.Font, b, 20, e.Bounds.Y + 2)
            il.Draw(e.Graphics, 2, e.Bounds.Y + 2, 16, 11, e.Index)
        End If
        b.Dispose()
    End Sub
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        ' Before init, or with nothing selected, only the base painting is done.
        If Not il Is Nothing AndAlso SelectedIndex >= 0 Then
            il.Draw(e.Graphics, 3, 4, 16, 11, SelectedIndex)
        End If
    End Sub
End Class
