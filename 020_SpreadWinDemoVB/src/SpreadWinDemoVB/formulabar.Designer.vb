Imports FarPoint.Win.Spread
Imports System.ComponentModel

Namespace SpreadWinDemoVB
    Partial Public Class FormulaBar
        Inherits System.Windows.Forms.Form

        'Required by the Windows Form Designer
        Private components As IContainer = Nothing
        Private SplitContainer1 As SplitContainer
        Private SplitContainer2 As SplitContainer
        Private Label2 As Label
        Private TabControl1 As TabControl
        Private tabCSharp As TabPage
        Private RichTextBox3 As RichTextBox
        Private tabVB As TabPage
        Private RichTextBox4 As RichTextBox
        Private Label1 As Label
        Private fpSpread1 As FpSpread
        Private fpSpread1_Sheet1 As SheetView
        Private formulaTextBox1 As FormulaTextBox

#Region " Windows Form Designer generated code "
        Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
            MyBase.Dispose(disposing)
        End Sub

        'NOTE: The following procedure is required by the Windows Form Designer
        'It can be modified using the Windows Form Designer.  
        'Do not modify it using the code editor.
        Private Sub InitializeComponent()
            Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormulaBar))
            Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
            Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
            Me.Label2 = New System.Windows.Forms.Label()
            Me.Label1 = New System.Windows.Forms.Label()
            Me.formulaTextBox1 = New FarPoint.Win.Spread.FormulaTextBox()
            Me.fpSpread1 = New FarPoint.Win.Spread.FpSpread()
            Me.fpSpread1_Sheet1 = New FarPoint.Win.Spread.SheetView()
            Me.TabControl1 = New System.Windows.Forms.TabControl()
            Me.tabCSharp = New System.Windows.Forms.TabPage()
            Me.RichTextBox3 = New System.Windows.Forms.RichTextBox()
            Me.tabVB = New System.Windows.Forms.TabPage()
            Me.RichTextBox4 = New System.Windows.Forms.RichTextBox()
            Me.SplitContainer1.Panel1.SuspendLayout()
            Me.SplitContainer1.Panel2.SuspendLayout()
            Me.SplitContainer1.SuspendLayout()
            Me.SplitContainer2.Panel1.SuspendLayout()
            Me.SplitContainer2.Panel2.SuspendLayout()
            Me.SplitContainer2.SuspendLayout()
            CType(Me.fpSpread1, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.fpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.TabControl1.SuspendLayout()
            Me.tabCSharp.SuspendLayout()
            Me.tabVB.SuspendLayout()
            Me.SuspendLayout()
            '
            'SplitContainer1
            '
            Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
            Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
            Me.SplitContainer1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
            Me.SplitContainer1.Name = "SplitContainer1"
            Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
            '
            'SplitContainer1.Panel1
            '
            Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer2)
            '
            'SplitContainer1.Panel2
            '
            Me.SplitContainer1.Panel2.Controls.Add(Me.TabControl1)
            Me.SplitContainer1.Panel2.Padding = New System.Windows.Forms.Padding(13, 6, 13, 6)
            Me.SplitContainer1.Panel2Collapsed = True
            Me.SplitContainer1.Size = New System.Drawing.Size(969, 879)
            Me.SplitContainer1.SplitterDistance = 473
            Me.SplitContainer1.SplitterWidth = 5
            Me.SplitContainer1.TabIndex = 0
            '
            'SplitContainer2
            '
            Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
            Me.SplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
            Me.SplitContainer2.IsSplitterFixed = True
            Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
            Me.SplitContainer2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
            Me.SplitContainer2.Name = "SplitContainer2"
            Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
            '
            'SplitContainer2.Panel1
            '
            Me.SplitContainer2.Panel1.BackColor = System.Drawing.Color.Lavender
            Me.SplitContainer2.Panel1.Controls.Add(Me.Label2)
            Me.SplitContainer2.Panel1.Controls.Add(Me.Label1)
            '
            'SplitContainer2.Panel2
            '
            Me.SplitContainer2.Panel2.Controls.Add(Me.formulaTextBox1)
            Me.SplitContainer2.Panel2.Controls.Add(Me.fpSpread1)
            Me.SplitContainer2.Panel2.Padding = New System.Windows.Forms.Padding(13, 37, 13, 6)
            Me.SplitContainer2.Size = New System.Drawing.Size(969, 879)
            Me.SplitContainer2.SplitterDistance = 100
            Me.SplitContainer2.SplitterWidth = 1
            Me.SplitContainer2.TabIndex = 0
            '
            'Label2
            '
            Me.Label2.Dock = System.Windows.Forms.DockStyle.Top
            Me.Label2.Location = New System.Drawing.Point(0, 29)
            Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
            Me.Label2.Name = "Label2"
            Me.Label2.Padding = New System.Windows.Forms.Padding(0, 6, 0, 0)
            Me.Label2.Size = New System.Drawing.Size(969, 82)
            Me.Label2.TabIndex = 11
            Me.Label2.Text = resources.GetString("Label2.Text")
            '
            'Label1
            '
            Me.Label1.AutoSize = True
            Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
            Me.Label1.Font = New System.Drawing.Font("宋体", 14.25!, System.Drawing.FontStyle.Underline)
            Me.Label1.Location = New System.Drawing.Point(0, 0)
            Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
            Me.Label1.Name = "Label1"
            Me.Label1.Size = New System.Drawing.Size(196, 29)
            Me.Label1.TabIndex = 10
            Me.Label1.Text = "公式文本框"
            '
            'formulaTextBox1
            '
            Me.formulaTextBox1.Location = New System.Drawing.Point(13, 2)
            Me.formulaTextBox1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
            Me.formulaTextBox1.Multiline = False
            Me.formulaTextBox1.Name = "formulaTextBox1"
            Me.formulaTextBox1.Size = New System.Drawing.Size(643, 27)
            Me.formulaTextBox1.TabIndex = 13
            '
            'fpSpread1
            '
            Me.fpSpread1.About = "4.0.2000.2005"
            Me.fpSpread1.AccessibleDescription = ""
            Me.fpSpread1.Location = New System.Drawing.Point(13, 37)
            Me.fpSpread1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
            Me.fpSpread1.Name = "fpSpread1"
            Me.fpSpread1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.fpSpread1_Sheet1})
            Me.fpSpread1.Size = New System.Drawing.Size(643, 358)
            Me.fpSpread1.TabIndex = 12
            '
            'fpSpread1_Sheet1
            '
            Me.fpSpread1_Sheet1.Reset()
            Me.fpSpread1_Sheet1.SheetName = "Sheet1"
            '
            'TabControl1
            '
            Me.TabControl1.Controls.Add(Me.tabCSharp)
            Me.TabControl1.Controls.Add(Me.tabVB)
            Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
            Me.TabControl1.Location = New System.Drawing.Point(13, 6)
            Me.TabControl1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
            Me.TabControl1.Name = "TabControl1"
            Me.TabControl1.SelectedIndex = 0
            Me.TabControl1.Size = New System.Drawing.Size(174, 45)
            Me.TabControl1.TabIndex = 13
            '
            'tabCSharp
            '
            Me.tabCSharp.Controls.Add(Me.RichTextBox3)
            Me.tabCSharp.Location = New System.Drawing.Point(5, 27)
            Me.tabCSharp.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
            Me.tabCSharp.Name = "tabCSharp"
            Me.tabCSharp.Size = New System.Drawing.Size(163, 12)
            Me.tabCSharp.TabIndex = 0
            Me.tabCSharp.Text = "C#"
            Me.tabCSharp.UseVisualStyleBackColor = True
            '
            'RichTextBox3
            '
            Me.RichTextBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
            Me.RichTextBox3.Location = New System.Drawing.Point(0, -1)
            Me.RichTextBox3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
            Me.RichTextBox3.Name = "RichTextBox3"
            Me.RichTextBox3.Size = New System.Drawing.Size(163, 13)
            Me.RichTextBox3.TabIndex = 2
            Me.RichTextBox3.Text = ""
            '
            'tabVB
            '
            Me.tabVB.Controls.Add(Me.RichTextBox4)
            Me.tabVB.Location = New System.Drawing.Point(5, 27)
            Me.tabVB.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
            Me.tabVB.Name = "tabVB"
            Me.tabVB.Size = New System.Drawing.Size(163, 12)
            Me.tabVB.TabIndex = 1
            Me.tabVB.Text = "VB.NET"
            Me.tabVB.UseVisualStyleBackColor = True
            '
            'RichTextBox4
            '
            Me.RichTextBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
            Me.RichTextBox4.Location = New System.Drawing.Point(0, -1)
            Me.RichTextBox4.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
            Me.RichTextBox4.Name = "RichTextBox4"
            Me.RichTextBox4.Size = New System.Drawing.Size(237, 58)
            Me.RichTextBox4.TabIndex = 3
            Me.RichTextBox4.Text = ""
            '
            'FormulaBar
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.BackColor = System.Drawing.Color.White
            Me.ClientSize = New System.Drawing.Size(969, 879)
            Me.Controls.Add(Me.SplitContainer1)
            Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
            Me.Name = "FormulaBar"
            Me.Text = "公式文本框"
            Me.SplitContainer1.Panel1.ResumeLayout(False)
            Me.SplitContainer1.Panel2.ResumeLayout(False)
            Me.SplitContainer1.ResumeLayout(False)
            Me.SplitContainer2.Panel1.ResumeLayout(False)
            Me.SplitContainer2.Panel1.PerformLayout()
            Me.SplitContainer2.Panel2.ResumeLayout(False)
            Me.SplitContainer2.ResumeLayout(False)
            CType(Me.fpSpread1, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.fpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
            Me.TabControl1.ResumeLayout(False)
            Me.tabCSharp.ResumeLayout(False)
            Me.tabVB.ResumeLayout(False)
            Me.ResumeLayout(False)

        End Sub

#End Region
    End Class
End Namespace
