' Fills the icon combo box with country names through a bound DataTable and shows its selected
' index in a label. Load hands the ImageList to the combo before binding the data. Each row's
' position matches the image it shows. Enter keypresses are swallowed, and every selection change
' refreshes the label.
Partial Public Class Form1

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Runs before binding so the image list and draw handlers are in place when the bound
        ' items are drawn.
        IconComboBox1.init(Me.ImageList1)

        'DataTable for Icon to draw and DisplayText in each Item
        Dim Country() As String = {"Bangladesh", "Brazil", "China", "Congo", _
                                    "Egypt", "Ethiopia", "France", "Germany", _
                                    "India", "Indonesia", "Iran", "Iraq", _
                                    "Italy", "Japan", "Korea", "Mexico", _
                                    "Myanmar", "Nigeria", "Pakistan", _
                                    "Philippines", "Russian Federation", _
                                    "South Africa", "Spain", "Thailand", _
                                    "Turkey", "United Kingdom", "United States", "Viet Nam"}

        Dim dt As New Data.DataTable
        dt.Columns.Add("Disp", Type.GetType("System.String"))
        dt.Columns.Add("Icon", Type.GetType("System.Int32"))
        For i As Integer = 0 To Country.Length - 1
            Dim dr As Data.DataRow = dt.NewRow
            dr("Disp") = Country(i)
            ' Drawing picks the image by item position rather than this column, so row i shows
            ' image i, e.g. "Brazil" at row 1 gets image 1.
            dr("Icon") = i
            dt.Rows.Add(dr)
        Next

        Me.IconComboBox1.DataSource = dt
        Me.IconComboBox1.DisplayMember = "Disp"

        ' Sets the label once after binding; later updates come from the SelectedIndexChanged
        ' handler.
        Label2.Text = Me.IconComboBox1.SelectedIndex.ToString
    End Sub
    Private Sub IconComboBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles IconComboBox1.KeyPress
        ' Marking Enter as handled stops the combo box from processing the carriage return.
        If e.KeyChar = vbCr Then 'Enter=13
            e.Handled = True
        End If
    End Sub
    Private Sub IconComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles IconComboBox1.SelectedIndexChanged
        Label2.Text = Me.IconComboBox1.SelectedIndex.ToString
    End Sub
End Class
