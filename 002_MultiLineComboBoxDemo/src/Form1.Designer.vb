<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MultiLineComboBox1 = New TsControls.MultiLineComboBox
        Me.MultiLineComboBox2 = New TsControls.MultiLineComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblIndex1 = New System.Windows.Forms.Label
        Me.lblText1 = New System.Windows.Forms.Label
        Me.lblIndex2 = New System.Windows.Forms.Label
        Me.lblValue2 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'MultiLineComboBox1
        '
        Me.MultiLineComboBox1.DisplayMember = ""
        Me.MultiLineComboBox1.DropDownFont = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MultiLineComboBox1.DropDownHeight = 240
        Me.MultiLineComboBox1.DropDownWidth = 200
        Me.MultiLineComboBox1.DroppedDown = False
        Me.MultiLineComboBox1.Font = New System.Drawing.Font("Georgia", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MultiLineComboBox1.FormatInfo = Nothing
        Me.MultiLineComboBox1.FormatString = ""
        Me.MultiLineComboBox1.FormattingEnabled = True
        Me.MultiLineComboBox1.Items.AddRange(New Object() {"Athens, Greece", "Paris, France", "St. Louis[a], United States", "London, Great Britain", "Stockholm, Sweden", "Berlin, Germany", "Antwerp, Belgium", "Chamonix, France", "Paris, France", "St. Moritz, Switzerland", "Amsterdam, Netherlands", "Lake Placid, United States", "Los Angeles, United States", "Garmisch-Partenkirchen, Germany", "Berlin, Germany", "Sapporo, Japan", "Tokyo, Japan", "Cortina d'Ampezzo, Italy", "London, Great Britain", "St. Moritz, Switzerland"})
        Me.MultiLineComboBox1.Location = New System.Drawing.Point(33, 12)
        Me.MultiLineComboBox1.MaxDropDownItems = 20
        Me.MultiLineComboBox1.Name = "MultiLineComboBox1"
        Me.MultiLineComboBox1.SelectedIndex = 2
        Me.MultiLineComboBox1.SelectedItem = "St. Louis[a], United States"
        Me.MultiLineComboBox1.SelectedText = ""
        Me.MultiLineComboBox1.SelectedValue = "St. Louis[a], United States"
        Me.MultiLineComboBox1.SelectionLength = 0
        Me.MultiLineComboBox1.SelectionStart = 0
        Me.MultiLineComboBox1.Size = New System.Drawing.Size(121, 36)
        Me.MultiLineComboBox1.TabIndex = 0
        Me.MultiLineComboBox1.Text = "St. Louis[a], United States"
        Me.MultiLineComboBox1.TextLeftMargin = 0
        Me.MultiLineComboBox1.TextTopMargin = 0
        Me.MultiLineComboBox1.ValueMember = ""
        '
        'MultiLineComboBox2
        '
        Me.MultiLineComboBox2.DisplayMember = "City"
        Me.MultiLineComboBox2.DropDownFont = New System.Drawing.Font("Georgia", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MultiLineComboBox2.DropDownStyle = TsControls.MultiLineComboBoxStyle.DropDownList
        Me.MultiLineComboBox2.DroppedDown = False
        Me.MultiLineComboBox2.Font = New System.Drawing.Font("Georgia", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MultiLineComboBox2.FormatInfo = Nothing
        Me.MultiLineComboBox2.FormatString = ""
        Me.MultiLineComboBox2.FormattingEnabled = True
        Me.MultiLineComboBox2.Location = New System.Drawing.Point(33, 72)
        Me.MultiLineComboBox2.Name = "MultiLineComboBox2"
        Me.MultiLineComboBox2.SelectedIndex = -1
        Me.MultiLineComboBox2.SelectedItem = Nothing
        Me.MultiLineComboBox2.SelectedText = ""
        Me.MultiLineComboBox2.SelectedValue = Nothing
        Me.MultiLineComboBox2.SelectionLength = 0
        Me.MultiLineComboBox2.SelectionStart = 0
        Me.MultiLineComboBox2.Size = New System.Drawing.Size(121, 36)
        Me.MultiLineComboBox2.TabIndex = 1
        Me.MultiLineComboBox2.TextLeftMargin = 0
        Me.MultiLineComboBox2.TextTopMargin = 0
        Me.MultiLineComboBox2.ValueMember = "Year"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(184, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(78, 12)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "SelectedIndex:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(186, 37)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(30, 12)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Text:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(186, 74)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(78, 12)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "SelectedIndex:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(184, 96)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 12)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "SelectedValue:"
        '
        'lblIndex1
        '
        Me.lblIndex1.AutoSize = True
        Me.lblIndex1.Location = New System.Drawing.Point(268, 12)
        Me.lblIndex1.Name = "lblIndex1"
        Me.lblIndex1.Size = New System.Drawing.Size(32, 12)
        Me.lblIndex1.TabIndex = 6
        Me.lblIndex1.Text = "Index"
        '
        'lblText1
        '
        Me.lblText1.AutoSize = True
        Me.lblText1.Location = New System.Drawing.Point(268, 37)
        Me.lblText1.Name = "lblText1"
        Me.lblText1.Size = New System.Drawing.Size(28, 12)
        Me.lblText1.TabIndex = 7
        Me.lblText1.Text = "Text"
        '
        'lblIndex2
        '
        Me.lblIndex2.AutoSize = True
        Me.lblIndex2.Location = New System.Drawing.Point(268, 74)
        Me.lblIndex2.Name = "lblIndex2"
        Me.lblIndex2.Size = New System.Drawing.Size(32, 12)
        Me.lblIndex2.TabIndex = 8
        Me.lblIndex2.Text = "Index"
        '
        'lblValue2
        '
        Me.lblValue2.AutoSize = True
        Me.lblValue2.Location = New System.Drawing.Point(268, 96)
        Me.lblValue2.Name = "lblValue2"
        Me.lblValue2.Size = New System.Drawing.Size(34, 12)
        Me.lblValue2.TabIndex = 9
        Me.lblValue2.Text = "Value"
        '
        'Form1
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(449, 132)
        Me.Controls.Add(Me.lblValue2)
        Me.Controls.Add(Me.lblIndex2)
        Me.Controls.Add(Me.lblText1)
        Me.Controls.Add(Me.lblIndex1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.MultiLineComboBox2)
        Me.Controls.Add(Me.MultiLineComboBox1)
        Me.Name = "Form1"
        Me.Text = "TsMultiLineComboBox Demo"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MultiLineComboBox1 As TsControls.MultiLineComboBox
    Friend WithEvents MultiLineComboBox2 As TsControls.MultiLineComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblIndex1 As System.Windows.Forms.Label
    Friend WithEvents lblText1 As System.Windows.Forms.Label
    Friend WithEvents lblIndex2 As System.Windows.Forms.Label
    Friend WithEvents lblValue2 As System.Windows.Forms.Label

End Class
