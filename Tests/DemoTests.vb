<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Both demo forms are shown for real, so the label checks depend on the handlers each form
''' attaches to its boxes.
''' </summary>
Public Class DemoTests

    <Fact>
    Public Sub MultiLineComboBoxDemo_ShowsAndFollowsSelections()
        Using f As New MultiLineComboBoxDemo.Form1
            f.Show()
            Dim box1 As TsControls.MultiLineComboBox = f.Controls("MultiLineComboBox1")
            Dim box2 As TsControls.MultiLineComboBox = f.Controls("MultiLineComboBox2")
            ' These values are set by the form at load, before the test changes anything.
            Assert.Equal("2", f.Controls("lblIndex1").Text)
            Assert.Equal("St. Louis[a], United States", f.Controls("lblText1").Text)
            Assert.Equal("0", f.Controls("lblIndex2").Text)
            Assert.Equal("1896", f.Controls("lblValue2").Text)

            box1.SelectedIndex = 13
            Assert.Equal("13", f.Controls("lblIndex1").Text)
            Assert.Equal("Garmisch-Partenkirchen, Germany", f.Controls("lblText1").Text)
            ' Controls(0) is the inner TextBox, so typing there must also reach the form's label
            ' through the box's Text.
            box1.Controls(0).Text = "typed"
            Assert.Equal("typed", f.Controls("lblText1").Text)

            box2.SelectedIndex = 15
            Assert.Equal("Sapporo, Japan", box2.Text)
            Assert.Equal("15", f.Controls("lblIndex2").Text)
            Assert.Equal("1940", f.Controls("lblValue2").Text)
        End Using
    End Sub

    <Fact>
    Public Sub IconComboBoxDemo_PicksCountryAndSwallowsEnter()
        Using f As New IconComboBoxDemo.Form1
            f.Show()
            Dim box As TsControls.MultiLineComboBox = f.Controls("IconComboBox1")
            Assert.Equal("Input Country", box.Text)
            Assert.Equal("-1", f.Controls("Label2").Text)

            ' Reads the demo class's private image list by reflection to check that item 9's image
            ' key matches the Indonesia entry.
            Dim il As ImageList = GetType(IconComboBoxDemo.IconComboBox).GetField("il", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box)
            box.SelectedIndex = 9
            Assert.Equal("Indonesia", box.Text)
            Assert.Equal("id.gif", il.Images.Keys(9))

            box.SelectedIndex = 13
            Assert.Equal("Japan", box.Text)
            Assert.Equal("13", f.Controls("Label2").Text)

            Dim txt As Control = box.Controls(0)
            ' Puts the caret after "Japan" so the typed characters land at the end.
            box.SelectionStart = 5
            SendChar(txt, vbCr)
            SendChar(txt, "x"c)
            ' The carriage return left no trace, which shows the box swallowed Enter while still
            ' taking ordinary characters.
            Assert.Equal("Japanx", box.Text)
        End Using
    End Sub

    ''' <summary>Hands a typed character to the control as the window system does.</summary>
    Private Shared Sub SendChar(ByVal c As Control, ByVal ch As Char)
        ' Builds the window message that carries a typed character, with the character code in
        ' wParam.
        Dim m As Message = Message.Create(c.Handle, &H102, New IntPtr(AscW(ch)), IntPtr.Zero)
        ' Calls WndProc directly, so the character is handled at once instead of waiting in the
        ' message queue.
        GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, New Object() {m})
    End Sub
End Class
