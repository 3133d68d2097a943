<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.IconComboBox1 = New IconComboBoxDemo.IconComboBox
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "bd.gif")
        Me.ImageList1.Images.SetKeyName(1, "br.gif")
        Me.ImageList1.Images.SetKeyName(2, "cn.gif")
        Me.ImageList1.Images.SetKeyName(3, "cg.gif")
        Me.ImageList1.Images.SetKeyName(4, "eg.gif")
        Me.ImageList1.Images.SetKeyName(5, "et.gif")
        Me.ImageList1.Images.SetKeyName(6, "fr.gif")
        Me.ImageList1.Images.SetKeyName(7, "de.gif")
        Me.ImageList1.Images.SetKeyName(8, "in.gif")
        Me.ImageList1.Images.SetKeyName(9, "id.gif")
        Me.ImageList1.Images.SetKeyName(10, "ir.gif")
        Me.ImageList1.Images.SetKeyName(11, "iq.gif")
        Me.ImageList1.Images.SetKeyName(12, "it.gif")
        Me.ImageList1.Images.SetKeyName(13, "jp.gif")
        Me.ImageList1.Images.SetKeyName(14, "kr.gif")
        Me.ImageList1.Images.SetKeyName(15, "mx.gif")
        Me.ImageList1.Images.SetKeyName(16, "mm.gif")
        Me.ImageList1.Images.SetKeyName(17, "ng.gif")
        Me.ImageList1.Images.SetKeyName(18, "pk.gif")
        Me.ImageList1.Images.SetKeyName(19, "ph.gif")
        Me.ImageList1.Images.SetKeyName(20, "ru.gif")
        Me.ImageList1.Images.SetKeyName(21, "za.gif")
        Me.ImageList1.Images.SetKeyName(22, "es.gif")
        Me.ImageList1.Images.SetKeyName(23, "th.gif")
        Me.ImageList1.Images.SetKeyName(24, "tr.gif")
        Me.ImageList1.Images.SetKeyName(25, "gb.gif")
        Me.ImageList1.Images.SetKeyName(26, "us.gif")
        Me.ImageList1.Images.SetKeyName(27, "vn.gif")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(122, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(102, 14)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "SelectedIndex:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(231, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(49, 14)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Label2"
        '
        'IconComboBox1
        '
        Me.IconComboBox1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.IconComboBox1.DropDownFont = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IconComboBox1.DropDownWidth = 250
        Me.IconComboBox1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IconComboBox1.ItemHeight = 17
        Me.IconComboBox1.Location = New System.Drawing.Point(12, 12)
        Me.IconComboBox1.Name = "IconComboBox1"
        Me.IconComboBox1.Size = New System.Drawing.Size(103, 34)
        Me.IconComboBox1.TabIndex = 0
        Me.IconComboBox1.Text = "Input Country"
        Me.IconComboBox1.TextLeftMargin = 20
        '
        'Form1
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(290, 64)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.IconComboBox1)
        Me.Name = "Form1"
        Me.Text = "IconComboBox Demo"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents IconComboBox1 As IconComboBoxDemo.IconComboBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
