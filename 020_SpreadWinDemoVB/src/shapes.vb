Option Strict Off
Option Explicit On

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.DrawingSpace
Imports FarPoint.Win

Public Class shapes
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '''This demo show you how to use the drawing options of SpreadSheet
    '''' with draw tool bar you can insert an shape into the sheet and with the 
    ''''code you can change the sub objects
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Dim draw As FarPoint.Win.Spread.DrawingSpace.DrawingToolbar

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '''''This function draws all shapes into the sheet,  displays 
    '''''the left top corner of the spreasheet
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    
    Private Sub shapes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'create an arrowshape
        CreateArrowShape()
        'Add a label to the sheet

        FpSpread1.ActiveSheet.Cells(2, 2).Text = "Start here!"
        ' This text is wider than one cell and shows past it only because AllowCellOverflow is set
        ' below.
        FpSpread1.ActiveSheet.Cells(6, 1).Text = "使用工具栏创建自己的图形。"
        FpSpread1.ActiveSheet.Cells(6, 1).Font = New System.Drawing.Font("宋体", 10, System.Drawing.FontStyle.Bold)

        'Allow the label to overflow into other cells
        FpSpread1.AllowCellOverflow = True
    End Sub

    Sub CreateArrowShape()
        Dim myArrow As ArrowShape
        myArrow = New ArrowShape
        myArrow.Name = "myArrow"
        ' Multiple shapes can have the same name, but the name
        ' is used to identify the shape in the UserShape event.
        myArrow.BackColor = System.Drawing.Color.Plum
        myArrow.ForeColor = System.Drawing.Color.Pink
        myArrow.SetBounds(65, 38, 50, 25)
        FpSpread1.ActiveSheet.AddShape(myArrow)
    End Sub

    ''' <summary>
    ''' Creates and shows the toolbar. The tool bar will be automatically disposed when the controll 
    ''' is disposed or when the shapes form is closed
    ''' </summary>
    Public Sub ShowToolbar()
        ' With no active sheet the toolbar gets no drawing container.
        If Not FpSpread1.ActiveSheet Is Nothing Then
            draw = New DrawingToolbar(FpSpread1, FpSpread1.ActiveSheet.DrawingContainer)
        Else
            draw = New DrawingToolbar(FpSpread1, Nothing)
        End If
        draw.Visible = True ' show the toolbar for editing shape
        ' An owned form stays above its owner and closes with it.
        draw.Owner = Me ' set the parent of drawing toolbar is the shapes form
        ' Centers the toolbar on the form's right edge and vertically on the form. Example: Left
        ' 100, Width 672, toolbar Width 200 gives Left 672.
        draw.Left = Me.Left + Me.Width - (draw.Width / 2)
        draw.Top = Me.Top + (Me.Height / 2) - (draw.Height / 2)
    End Sub

    ''' <summary>
    ''' Activated fires each time the form gains focus; a new toolbar is made only when none is open.
    ''' </summary>
    Private Sub shapes_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        'Make the toolbar visible
        If draw Is Nothing OrElse draw.IsDisposed Then
            ShowToolbar()
        End If
    End Sub

    ''' <summary>
    ''' The toolbar is closed when the form closes. Clearing the field lets a later call skip the
    ''' close, and Activated builds a fresh toolbar next time.
    ''' </summary>
    Private Sub shapes_FormClosed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.FormClosed
        If Not draw Is Nothing Then
            draw.Close()
            draw.Dispose()
            draw = Nothing
        End If
    End Sub
End Class
