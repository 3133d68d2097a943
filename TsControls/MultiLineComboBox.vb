''' <summary>
''' A combo box built from a borderless multiline TextBox for the closed area and a ListBox shown in
''' a ToolStripDropDown popup for the list. The selection lives in _index, apart from the ListBox's
''' own selection, and changes only through the SelectedIndex setter. That setter copies the item's
''' text into Text, closes the popup and raises both change events. SelectedItem and SelectedValue
''' turn their values into an index and hand it to that setter. Text is kept in step between the
''' control and the inner TextBox in both directions. In Normal draw mode the list measures and
''' paints each item wrapped to the list width; otherwise item drawing is forwarded through
''' DrawItem.
''' </summary>
Public Enum MultiLineComboBoxStyle
    DropDown
    DropDownList
End Enum

''' <summary>
''' A combo box whose closed box wraps its text over several lines and whose drop-down list wraps
''' each item to the list's width.
''' </summary>
Public Class MultiLineComboBox
    Inherits Control

    ''' <summary>
    ''' The TextBox is the first child added in New, so it is Controls(0); the tests type into it
    ''' that way.
    ''' </summary>
    Private WithEvents txt As New TextBox
    Private WithEvents lst As New ListBox
    ''' <summary>
    ''' The popup is not in Controls, so Dispose closes it by hand.
    ''' </summary>
    Private popup As New ToolStripDropDown
    Private host As New ToolStripControlHost(lst)
    ''' <summary>
    ''' -1 means no selection. lst.SelectedIndex only mirrors this value while the list is dropped
    ''' down.
    ''' </summary>
    Private _index As Integer = -1
    Private _style As MultiLineComboBoxStyle = MultiLineComboBoxStyle.DropDown
    Private _drawMode As DrawMode = DrawMode.Normal
    Private _textLeftMargin As Integer
    Private _textTopMargin As Integer
    ''' <summary>
    ''' 0 means the drop-down takes the control's Width; see DropDownWidth.
    ''' </summary>
    Private _dropDownWidth As Integer
    ''' <summary>
    ''' Caps the popup height in pixels, together with _maxDropDownItems, when DroppedDown opens it.
    ''' </summary>
    Private _dropDownHeight As Integer = 106
    Private _maxDropDownItems As Integer = 8

    Public Event SelectedIndexChanged As EventHandler
    Public Event SelectedValueChanged As EventHandler
    Public Event DrawItem As DrawItemEventHandler

    Public Sub New()
        MyBase.New()
        Me.SetStyle(ControlStyles.ResizeRedraw, True)
        Me.BackColor = SystemColors.Window
        txt.Multiline = True
        txt.BorderStyle = BorderStyle.None
        Me.Controls.Add(txt)
        ' Gives the list its own binding context, because it sits in a popup and has no form to
        ' inherit one from. This lets DataSource fill Items before anything is shown.
        lst.BindingContext = New BindingContext
        ' Runs the DrawMode setter so that Normal becomes OwnerDrawVariable on lst.
        Me.DrawMode = _drawMode
        ' Without this the ListBox would round its height to whole items and not keep the exact
        ' size set in DroppedDown.
        lst.IntegralHeight = False
        lst.BackColor = SystemColors.Window
        host.Margin = Padding.Empty
        popup.Padding = Padding.Empty
        popup.Items.Add(host)
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The popup is not a child control, so the base Dispose would not reach it.
        If disposing Then popup.Dispose()
        MyBase.Dispose(disposing)
    End Sub

#Region "Text area"
    Public Property TextLeftMargin() As Integer
        Get
            Return _textLeftMargin
        End Get
        Set(ByVal value As Integer)
            _textLeftMargin = value
            ' Goes through OnLayout, which recomputes txt.Bounds from the new margin.
            Me.PerformLayout()
        End Set
    End Property

    Public Property TextTopMargin() As Integer
        Get
            Return _textTopMargin
        End Get
        Set(ByVal value As Integer)
            _textTopMargin = value
            Me.PerformLayout()
        End Set
    End Property

    Public Property DropDownStyle() As MultiLineComboBoxStyle
        Get
            Return _style
        End Get
        Set(ByVal value As MultiLineComboBoxStyle)
            _style = value
            ' In DropDownList mode the TextBox is hidden, OnPaint draws Text itself, and a click
            ' anywhere opens the list.
            txt.Visible = (value = MultiLineComboBoxStyle.DropDown)
            Me.Invalidate()
        End Set
    End Property

    Public Property SelectedText() As String
        Get
            Return txt.SelectedText
        End Get
        Set(ByVal value As String)
            txt.SelectedText = value
        End Set
    End Property

    Public Property SelectionStart() As Integer
        Get
            Return txt.SelectionStart
        End Get
        Set(ByVal value As Integer)
            txt.SelectionStart = value
        End Set
    End Property

    Public Property SelectionLength() As Integer
        Get
            Return txt.SelectionLength
        End Get
        Set(ByVal value As Integer)
            txt.SelectionLength = value
        End Set
    End Property

    Private ReadOnly Property TextArea() As Rectangle
        Get
            ' Leaves 2 px of border on each side and the button width on the right. With Width
            ' 121, zero margins and a 17 px scroll bar width, X=2 and width = 121-0-17-4 = 100.
            Return New Rectangle(_textLeftMargin + 2, _textTopMargin + 2, _
                Width - _textLeftMargin - SystemInformation.VerticalScrollBarWidth - 4, Height - _textTopMargin - 4)
        End Get
    End Property

    Protected Overrides Sub OnLayout(ByVal levent As LayoutEventArgs)
        MyBase.OnLayout(levent)
        txt.Bounds = TextArea
    End Sub

    Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
        ' Pushes the new text into the TextBox. Its TextChanged handler writes the same string
        ' back, and Text setters skip equal values, so the round trip stops there.
        txt.Text = Me.Text
        Me.Invalidate()
        ' Listeners run only after txt has been updated, so they see both texts equal.
        MyBase.OnTextChanged(e)
    End Sub

    Private Sub txt_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txt.TextChanged
        Me.Text = txt.Text
    End Sub

    Private Sub txt_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txt.KeyPress
        ' Forwards the same args object, so a KeyPress handler on this control that sets Handled
        ' also stops the inner TextBox from taking the character.
        Me.OnKeyPress(e)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        ControlPaint.DrawBorder3D(e.Graphics, ClientRectangle, Border3DStyle.Sunken)
        ControlPaint.DrawComboButton(e.Graphics, ButtonArea, ButtonState.Normal)
        ' In DropDown mode the visible TextBox shows the text, so it is drawn here only in
        ' DropDownList mode.
        If _style = MultiLineComboBoxStyle.DropDownList Then
            TextRenderer.DrawText(e.Graphics, Me.Text, Me.Font, TextArea, ForeColor, TextFormatFlags.WordBreak)
        End If
    End Sub

    Private ReadOnly Property ButtonArea() As Rectangle
        Get
            Dim w As Integer = SystemInformation.VerticalScrollBarWidth
            ' With Width 121 and a 17 px scroll bar width, the button covers X 102 to 119, inside
            ' the 2 px border.
            Return New Rectangle(Width - w - 2, 2, w, Height - 4)
        End Get
    End Property

    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        MyBase.OnMouseDown(e)
        ' Clicks over the TextBox go to the TextBox and never reach here, so in DropDown mode only
        ' the button area opens the list.
        If _style = MultiLineComboBoxStyle.DropDownList OrElse ButtonArea.Contains(e.Location) Then
            Me.DroppedDown = True
        End If
    End Sub
#End Region

#Region "List"
    Public ReadOnly Property Items() As ListBox.ObjectCollection
        Get
            Return lst.Items
        End Get
    End Property

    Public Property DataSource() As Object
        Get
            Return lst.DataSource
        End Get
        Set(ByVal value As Object)
            lst.DataSource = value
        End Set
    End Property

    Public Property DisplayMember() As String
        Get
            Return lst.DisplayMember
        End Get
        Set(ByVal value As String)
            lst.DisplayMember = value
        End Set
    End Property

    Public Property ValueMember() As String
        Get
            Return lst.ValueMember
        End Get
        Set(ByVal value As String)
            lst.ValueMember = value
        End Set
    End Property

    Public Property FormatInfo() As IFormatProvider
        Get
            Return lst.FormatInfo
        End Get
        Set(ByVal value As IFormatProvider)
            lst.FormatInfo = value
        End Set
    End Property

    Public Property FormatString() As String
        Get
            Return lst.FormatString
        End Get
        Set(ByVal value As String)
            lst.FormatString = value
        End Set
    End Property

    Public Property FormattingEnabled() As Boolean
        Get
            Return lst.FormattingEnabled
        End Get
        Set(ByVal value As Boolean)
            lst.FormattingEnabled = value
        End Set
    End Property

    Public Property SelectedIndex() As Integer
        Get
            Return _index
        End Get
        Set(ByVal value As Integer)
            ' Setting the current value does nothing and raises no events. There is no range
            ' check.
            If value <> _index Then
                _index = value
                ' With -1 the selection is cleared but the last text is kept.
                If value >= 0 Then Me.Text = lst.GetItemText(lst.Items(value))
                Me.DroppedDown = False
                ' Both events are always raised together, once per actual change.
                RaiseEvent SelectedIndexChanged(Me, EventArgs.Empty)
                RaiseEvent SelectedValueChanged(Me, EventArgs.Empty)
            End If
        End Set
    End Property

    Public Property SelectedItem() As Object
        Get
            If _index < 0 Then Return Nothing
            Return lst.Items(_index)
        End Get
        Set(ByVal value As Object)
            ' IndexOf gives -1 for an item not in the list, so an unknown item clears the
            ' selection just as Nothing does.
            Me.SelectedIndex = If(value Is Nothing, -1, lst.Items.IndexOf(value))
        End Set
    End Property

    ''' <summary>
    ''' The ValueMember value of the selected item, or the item itself when ValueMember is empty.
    ''' </summary>
    Public Property SelectedValue() As Object
        Get
            Return ValueOf(Me.SelectedItem)
        End Get
        Set(ByVal value As Object)
            ' Searches from the last item down, so among equal values the last one wins, and no
            ' match ends at -1. Object.Equals also compares types: a boxed Integer 1900 matches an
            ' Integer column but not a Long.
            Dim i As Integer = lst.Items.Count - 1
            While i >= 0 AndAlso Not Object.Equals(ValueOf(lst.Items(i)), value)
                i -= 1
            End While
            Me.SelectedIndex = i
        End Set
    End Property

    Private Function ValueOf(ByVal item As Object) As Object
        If item Is Nothing OrElse ValueMember = "" Then Return item
        ' Reads through TypeDescriptor so that bound rows such as DataRowView expose their columns
        ' as properties by name.
        Return ComponentModel.TypeDescriptor.GetProperties(item)(ValueMember).GetValue(item)
    End Function
#End Region

#Region "Drop-down"
    Public Property DroppedDown() As Boolean
        Get
            Return popup.Visible
        End Get
        Set(ByVal value As Boolean)
            If Not value Then
                ' Closing the popup does not touch _index; only clicks and SelectedIndex change
                ' the selection.
                popup.Close()
            ElseIf Not popup.Visible Then
                ' Starts at 4 px for the border, then adds up to _maxDropDownItems item heights.
                ' Example: two items of 17 px give 4+34 = 38, and Min(38, 106) = 38.
                Dim h As Integer = 4
                For i As Integer = 0 To Math.Min(lst.Items.Count, _maxDropDownItems) - 1
                    h += ItemHeightOf(i)
                Next
                lst.Size = New Size(Me.DropDownWidth, Math.Min(h, _dropDownHeight))
                ' Opens the popup right under the control, at its left edge.
                popup.Show(Me, 0, Height)
                ' Mirrors _index so the current item draws as selected; -1 clears the list's
                ' selection.
                lst.SelectedIndex = _index
                lst.Focus()
            End If
        End Set
    End Property

    Public Property DropDownWidth() As Integer
        Get
            ' Zero or a negative value falls back to the control's current Width.
            If _dropDownWidth > 0 Then Return _dropDownWidth
            Return Width
        End Get
        Set(ByVal value As Integer)
            _dropDownWidth = value
        End Set
    End Property

    Public Property DropDownHeight() As Integer
        Get
            Return _dropDownHeight
        End Get
        Set(ByVal value As Integer)
            _dropDownHeight = value
        End Set
    End Property

    Public Property MaxDropDownItems() As Integer
        Get
            Return _maxDropDownItems
        End Get
        Set(ByVal value As Integer)
            _maxDropDownItems = value
        End Set
    End Property

    Public Property DropDownFont() As Font
        Get
            Return lst.Font
        End Get
        Set(ByVal value As Font)
            lst.Font = value
        End Set
    End Property

    ''' <summary>
    ''' Normal: the control draws each item, wrapped. OwnerDrawFixed: DrawItem is raised for each
    ''' item, ItemHeight high.
    ''' </summary>
    Public Property DrawMode() As DrawMode
        Get
            Return _drawMode
        End Get
        Set(ByVal value As DrawMode)
            _drawMode = value
            ' Normal is mapped to OwnerDrawVariable so this class can measure and draw each item
            ' wrapped. Other modes are passed to the list as they are.
            lst.DrawMode = If(value = DrawMode.Normal, DrawMode.OwnerDrawVariable, value)
        End Set
    End Property

    Public Property ItemHeight() As Integer
        Get
            Return lst.ItemHeight
        End Get
        Set(ByVal value As Integer)
            lst.ItemHeight = value
        End Set
    End Property

    Private Function ItemHeightOf(ByVal index As Integer) As Integer
        ' Any mode other than Normal gives every item the fixed ItemHeight.
        If _drawMode <> DrawMode.Normal Then Return lst.ItemHeight
        ' A zero height with WordBreak measures the height the text needs when wrapped to
        ' ItemTextWidth.
        Return TextRenderer.MeasureText(lst.GetItemText(lst.Items(index)), lst.Font, _
            New Size(ItemTextWidth, 0), TextFormatFlags.WordBreak).Height
    End Function

    Private ReadOnly Property ItemTextWidth() As Integer
        Get
            ' Keeps room for a vertical scroll bar and 4 px of border, so measuring and drawing
            ' wrap at the same width.
            Return Me.DropDownWidth - SystemInformation.VerticalScrollBarWidth - 4
        End Get
    End Property

    Private Sub lst_MeasureItem(ByVal sender As Object, ByVal e As MeasureItemEventArgs) Handles lst.MeasureItem
        e.ItemHeight = ItemHeightOf(e.Index)
    End Sub

    Private Sub lst_DrawItem(ByVal sender As Object, ByVal e As DrawItemEventArgs) Handles lst.DrawItem
        If _drawMode <> DrawMode.Normal Then
            ' Passes the ListBox's args on unchanged but names this control as the sender.
            RaiseEvent DrawItem(Me, e)
        ElseIf e.Index >= 0 Then
            e.DrawBackground()
            TextRenderer.DrawText(e.Graphics, lst.GetItemText(lst.Items(e.Index)), e.Font, _
                New Rectangle(e.Bounds.X, e.Bounds.Y, ItemTextWidth, e.Bounds.Height), e.ForeColor, TextFormatFlags.WordBreak)
        End If
    End Sub

    Private Sub lst_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles lst.MouseClick
        Dim i As Integer = lst.IndexFromPoint(e.Location)
        ' A click on an item selects it, and that setter closes the popup too. A click below the
        ' last item only closes it.
        If i >= 0 Then Me.SelectedIndex = i
        Me.DroppedDown = False
    End Sub
#End Region
End Class
