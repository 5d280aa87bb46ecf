Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.CellType
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports FarPoint.Win.Spread.DefaultSkins
Imports FarPoint.Win.Spread.TreeNodes
Imports FarPoint.Win

''' <summary>
''' Welcome screen showing a single picture.
''' </summary>
Public Class fpAbout
  Private objFrm As fpOrderEntry

  Public Sub New(ByVal objfrm As fpOrderEntry)
    MyBase.New()

    'This call is required by the Windows Form Designer.
    InitializeComponent()

    'Add any initialization after the InitializeComponent() call
    objFrm = objfrm
    ' White background matches the picture box.
    Me.BackColor = Color.White
  End Sub

  ''' <summary>
  ''' Used by the designer. objFrm stays Nothing.
  ''' </summary>
  Public Sub New()
    MyBase.New()

    'This call is required by the Windows Form Designer.
    InitializeComponent()

  End Sub

  Private Sub fpAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

  End Sub
End Class
