''' <summary>
''' Demonstrates two multi-line combo boxes. On load, the first box's starting index and text are
''' copied into labels. A two-column City/Year table is then built from two parallel arrays and
''' bound to the second box, which is set to its first row. The event handlers copy each box's
''' selected index, text or value into its matching label whenever they change.
''' </summary>
Public Class Form1

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Seeds the labels with the starting state, because the handlers below only run when
        ' something changes.
        lblIndex1.Text = MultiLineComboBox1.SelectedIndex.ToString
        lblText1.Text = MultiLineComboBox1.Text

        Dim myData() As String = New String() _
           {"Athens, Greece", "Paris, France", _
            "St. Louis[a], United States", "London, Great Britain", _
            "Stockholm, Sweden", "Berlin, Germany", _
            "Antwerp, Belgium", "Chamonix, France", _
            "Paris, France", "St. Moritz, Switzerland", _
            "Amsterdam, Netherlands", "Lake Placid, United States", _
            "Los Angeles, United States", _
            "Garmisch-Partenkirchen, Germany", "Berlin, Germany", _
            "Sapporo, Japan", "Tokyo, Japan", _
            "Cortina d'Ampezzo, Italy", "London, Great Britain", _
            "St. Moritz, Switzerland"}

        Dim myYear() As Integer = New Integer() _
            {1896, 1900, 1904, 1908, 1912, 1916, 1920, _
             1924, 1924, 1928, 1928, 1932, 1932, 1936, _
             1936, 1940, 1940, 1944, 1944, 1948}

        Dim dt As New DataTable
        dt.Columns.Add("City")
        dt.Columns.Add("Year")
        Dim myRow As DataRow

        ' The bound 19 covers the 20 entries of each array, and i pairs them row by row. For
        ' example, i = 0 gives "Athens, Greece" with 1896. Lengthening one array means changing
        ' the other array and this bound as well.
        For i As Integer = 0 To 19
            myRow = dt.NewRow()
            myRow("City") = myData(i)
            ' Columns added by name alone hold strings, so the year is stored as text.
            myRow("Year") = myYear(i)
            dt.Rows.Add(myRow)
        Next

        MultiLineComboBox2.DataSource = dt
        MultiLineComboBox2.SelectedIndex = 0
    End Sub

    Private Sub MultiLineComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MultiLineComboBox1.SelectedIndexChanged
        ' The sender is cast to the combo box type, so the handler reads the control that raised
        ' the event.
        lblIndex1.Text = CType(sender, TsControls.MultiLineComboBox).SelectedIndex.ToString
    End Sub

    Private Sub MultiLineComboBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MultiLineComboBox1.TextChanged
        lblText1.Text = CType(sender, TsControls.MultiLineComboBox).Text
    End Sub

    Private Sub MultiLineComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MultiLineComboBox2.SelectedIndexChanged
        lblIndex2.Text = CType(sender, TsControls.MultiLineComboBox).SelectedIndex.ToString
    End Sub

    Private Sub MultiLineComboBox2_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MultiLineComboBox2.SelectedValueChanged
        lblValue2.Text = CType(sender, TsControls.MultiLineComboBox).SelectedValue.ToString
    End Sub
End Class
