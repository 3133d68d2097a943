''' <summary>
''' Checks two behaviours of the combo box without the demo forms: selection through a bound
''' DataTable, and owner drawing in the open list. The first test counts change events to show that
''' setting an unchanged selection raises nothing, and that clearing with Nothing raises one change.
''' The second opens the list on a shown form and pumps messages so the popup paints. It then
''' records the sender, index, height and selected state of each DrawItem call.
''' </summary>
Public Class MultiLineComboBoxTests

    <Fact>
    Public Sub BoundList_SelectsNothingAndRaisesEachChangeOnce()
        Dim dt As New DataTable
        dt.Columns.Add("City")
        dt.Columns.Add("Year", GetType(Integer))
        dt.Rows.Add("Athens", 1896)
        dt.Rows.Add("Paris", 1900)
        Using box As New MultiLineComboBox
            Dim indexChanges, valueChanges As Integer
            AddHandler box.SelectedIndexChanged, Sub() indexChanges += 1
            AddHandler box.SelectedValueChanged, Sub() valueChanges += 1
            box.DisplayMember = "City"
            box.ValueMember = "Year"
            ' The members are set before DataSource, and binding alone leaves the box with no
            ' selection.
            box.DataSource = dt
            Assert.Equal(-1, box.SelectedIndex)
            Assert.Null(box.SelectedValue)

            ' Year is an Integer column, so the boxed Integer 1900 equals row 1's value.
            box.SelectedValue = 1900
            Assert.Equal(1, box.SelectedIndex)
            Assert.Equal("Paris", box.Text)
            box.SelectedIndex = 1
            box.SelectedItem = box.Items(1)
            ' Setting index 1 and then item 1 again is a no-op, so only the SelectedValue
            ' assignment counted.
            Assert.Equal(1, indexChanges)
            Assert.Equal(1, valueChanges)

            box.SelectedItem = Nothing
            Assert.Equal(-1, box.SelectedIndex)
            Assert.Null(box.SelectedValue)
            Assert.Equal(2, valueChanges)
        End Using
    End Sub

    <Fact>
    Public Sub OwnerDrawFixed_RaisesDrawItemForEachItem()
        Using f As New Form, box As New MultiLineComboBox
            box.DrawMode = DrawMode.OwnerDrawFixed
            box.ItemHeight = 17
            box.Width = 121
            box.Items.AddRange(New Object() {"a", "b"})
            ' DroppedDown copies this index into the list, which is why item 1 draws as selected.
            box.SelectedIndex = 1
            Dim drawn As New List(Of String)
            AddHandler box.DrawItem, Sub(s As Object, e As DrawItemEventArgs) drawn.Add( _
                String.Format("{0} {1} {2} {3}", s Is box, e.Index, e.Bounds.Height, (e.State And DrawItemState.Selected) <> 0))
            f.Controls.Add(box)
            f.Show()
            box.DroppedDown = True
            ' Pumps messages so the popup and its list actually paint before the checks.
            For i As Integer = 1 To 10
                Application.DoEvents()
            Next
            Assert.True(box.DroppedDown)
            ' The sender is the combo box, not the inner list, and each row is ItemHeight (17)
            ' high.
            Assert.Contains("True 0 17 False", drawn)
            Assert.Contains("True 1 17 True", drawn)
        End Using
    End Sub
End Class
