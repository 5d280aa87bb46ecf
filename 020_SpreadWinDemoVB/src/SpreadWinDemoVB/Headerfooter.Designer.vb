Namespace SpreadWinDemoVB
Partial Class headerfooter
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.Container = Nothing

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents fpSpread1 As FarPoint.Win.Spread.FpSpread
    Dim fpSpread1_Sheet1 As FarPoint.Win.Spread.SheetView
    Private label1 As System.Windows.Forms.Label
    Friend WithEvents _Option3_0 As System.Windows.Forms.RadioButton
    Friend WithEvents _Option3_1 As System.Windows.Forms.RadioButton
    Friend WithEvents button1 As System.Windows.Forms.Button
    Private label2 As System.Windows.Forms.Label
    Friend WithEvents button2 As System.Windows.Forms.Button
    Friend WithEvents button3 As System.Windows.Forms.Button
    Friend WithEvents button4 As System.Windows.Forms.Button
    Private label3 As System.Windows.Forms.Label
    Private fontDialog1 As System.Windows.Forms.FontDialog
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(headerfooter))
        Me.fpSpread1 = New FarPoint.Win.Spread.FpSpread
        Me.fpSpread1_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.label1 = New System.Windows.Forms.Label
        Me._Option3_0 = New System.Windows.Forms.RadioButton
        Me._Option3_1 = New System.Windows.Forms.RadioButton
        Me.button1 = New System.Windows.Forms.Button
        Me.label2 = New System.Windows.Forms.Label
        Me.button2 = New System.Windows.Forms.Button
        Me.button3 = New System.Windows.Forms.Button
        Me.button4 = New System.Windows.Forms.Button
        Me.label3 = New System.Windows.Forms.Label
        Me.fontDialog1 = New System.Windows.Forms.FontDialog
        CType(Me.fpSpread1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fpSpread1
        '
        Me.fpSpread1.AccessibleDescription = ""
        Me.fpSpread1.Location = New System.Drawing.Point(10, 175)
        Me.fpSpread1.Name = "fpSpread1"
        Me.fpSpread1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.fpSpread1_Sheet1})
        Me.fpSpread1.Size = New System.Drawing.Size(816, 203)
        Me.fpSpread1.TabIndex = 0
        '
        'fpSpread1_Sheet1
        '
        Me.fpSpread1_Sheet1.Reset()
        Me.fpSpread1_Sheet1.SheetName = "Sheet1"
        '
        'label1
        '
        Me.label1.Location = New System.Drawing.Point(10, 9)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(816, 65)
        Me.label1.TabIndex = 1
        Me.label1.Text = resources.GetString("label1.Text")
        '
        '_Option3_0
        '
        Me._Option3_0.Checked = True
        Me._Option3_0.Location = New System.Drawing.Point(19, 83)
        Me._Option3_0.Name = "_Option3_0"
        Me._Option3_0.Size = New System.Drawing.Size(240, 28)
        Me._Option3_0.TabIndex = 2
        Me._Option3_0.Text = "页眉文字"
        '
        '_Option3_1
        '
        Me._Option3_1.Location = New System.Drawing.Point(19, 120)
        Me._Option3_1.Name = "_Option3_1"
        Me._Option3_1.Size = New System.Drawing.Size(231, 28)
        Me._Option3_1.TabIndex = 3
        Me._Option3_1.Text = "页脚文字"
        '
        'button1
        '
        Me.button1.Location = New System.Drawing.Point(278, 83)
        Me.button1.Name = "button1"
        Me.button1.Size = New System.Drawing.Size(90, 55)
        Me.button1.TabIndex = 4
        Me.button1.Text = "保存页眉文字"
        '
        'label2
        '
        Me.label2.Location = New System.Drawing.Point(394, 92)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(211, 46)
        Me.label2.TabIndex = 5
        Me.label2.Text = "Press the Save button before changing the \'Apply to\' to avoid losing your change" & _
            "s."
        '
        'button2
        '
        Me.button2.Location = New System.Drawing.Point(624, 92)
        Me.button2.Name = "button2"
        Me.button2.Size = New System.Drawing.Size(90, 46)
        Me.button2.TabIndex = 6
        Me.button2.Text = "恢复文字"
        '
        'button3
        '
        Me.button3.Location = New System.Drawing.Point(614, 425)
        Me.button3.Name = "button3"
        Me.button3.Size = New System.Drawing.Size(90, 37)
        Me.button3.TabIndex = 7
        Me.button3.Text = "确定"
        '
        'button4
        '
        Me.button4.Location = New System.Drawing.Point(739, 425)
        Me.button4.Name = "button4"
        Me.button4.Size = New System.Drawing.Size(90, 37)
        Me.button4.TabIndex = 8
        Me.button4.Text = "取消"
        '
        'label3
        '
        Me.label3.Location = New System.Drawing.Point(48, 415)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(518, 47)
        Me.label3.TabIndex = 9
        Me.label3.Text = "To Insert Page Numbers:  Right click the mouse to insert/remove page numbering t" & _
            "o the highlighted cell."
        '
        'headerfooter
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(873, 485)
        Me.Controls.Add(Me.label3)
        Me.Controls.Add(Me.button4)
        Me.Controls.Add(Me.button3)
        Me.Controls.Add(Me.button2)
        Me.Controls.Add(Me.label2)
        Me.Controls.Add(Me.button1)
        Me.Controls.Add(Me._Option3_1)
        Me.Controls.Add(Me._Option3_0)
        Me.Controls.Add(Me.label1)
        Me.Controls.Add(Me.fpSpread1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "headerfooter"
        Me.Text = "页眉和页脚"
        CType(Me.fpSpread1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fpSpread1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
