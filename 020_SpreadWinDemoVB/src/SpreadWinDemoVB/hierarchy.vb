' Builds a three-level in-memory DataSet of students, their subjects and weekly grades, binds a
' Spread sheet to the top table, and styles each child view when the control creates one. On Load
' the colour fields are set first, then InitData fills the tables and relations, then InitSpread
' binds and styles the top sheet. Expanding a row raises ChildViewCreated, which passes the new
' view to SetChildViewStyle. That method picks its styling by relation name, so the relation names
' in InitData and the Select Case must stay in step. It also hides columns by index, so it depends
' on the column order InitData creates.
#Region "Imports / Namespaces"

Imports System.Reflection
Imports System.Drawing.Printing

Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

#End Region

Namespace SpreadWinDemoVB

    Public Class hierarchy

#Region "Member variables / Constructors"

        ''' <summary>
        ''' Holds the three tables and the two relations; the sheet binds to it, so the child views
        ''' come from these relations.
        ''' </summary>
        Dim myDataSet As New DataSet
        ''' <summary>
        ''' altcolor0 and altcolor1 alternate on the top sheet's rows; altcolor0 also colours the
        ''' icon and Subject columns of the first-level child views.
        ''' </summary>
        Dim altcolor0 As Color
        Dim altcolor1 As Color
        ''' <summary>
        ''' childheader0 colours the headers of the "Class" level and childheader1 those of the
        ''' "Grades" level.
        ''' </summary>
        Dim childheader1 As Color
        Dim childheader0 As Color

        Public Sub New()
            MyBase.New()

            ' Required by the Forms Designer
            InitializeComponent()
        End Sub

#End Region

#Region "Implementation"

        ''' <summary>
        ''' The colours are assigned before InitSpread reads altcolor0 and altcolor1, and InitData
        ''' runs before InitSpread so that the table "Students" exists when DataMember is set.
        ''' </summary>
        Private Sub New_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
            altcolor0 = Color.Beige
            altcolor1 = Color.LavenderBlush
            childheader0 = Color.DarkSeaGreen
            childheader1 = Color.Tan
            InitData()
            InitSpread()
        End Sub

        Sub InitData()

            Dim myTableStudents As DataTable
            myTableStudents = myDataSet.Tables.Add("Students")
            ' Column order fixes the indexes used later: id lands at index 2, which InitSpread
            ' hides.
            myTableStudents.Columns.AddRange(New DataColumn() {New DataColumn("LastName", GetType(System.String)), New DataColumn("FirstName", GetType(System.String)), New DataColumn("id", GetType(System.Int32))})
            myTableStudents.Rows.Add(New Object() {"Jane", "Mary", 0})
            myTableStudents.Rows.Add(New Object() {"Rodglet", "Jonnny", 1})
            myTableStudents.Rows.Add(New Object() {"Steris", "Pat", 2})

            Dim myTableClass As DataTable
            myTableClass = myDataSet.Tables.Add("Class")
            ' After SetChildViewStyle inserts an icon column at 0, these shift to Subject 1, owner
            ' 2 and owner-subject 3.
            myTableClass.Columns.AddRange(New DataColumn() {New DataColumn("Subject", GetType(System.String)), New DataColumn("owner", GetType(System.Int32)), New DataColumn("owner-subject", GetType(System.String))})
            ' Every owner gets five rows in the order Math, English, History, Music, Science;
            ' SetChildViewStyle assigns icons by row position 0 to 4 and relies on this order.
            myTableClass.Rows.Add(New Object() {"Math", 0, "0-Math"})
            myTableClass.Rows.Add(New Object() {"English", 0, "0-English"})
            myTableClass.Rows.Add(New Object() {"History", 0, "0-History"})
            myTableClass.Rows.Add(New Object() {"Music", 0, "0-Music"})
            myTableClass.Rows.Add(New Object() {"Science", 0, "0-Science"})
            myTableClass.Rows.Add(New Object() {"Math", 1, "1-Math"})
            myTableClass.Rows.Add(New Object() {"English", 1, "1-English"})
            myTableClass.Rows.Add(New Object() {"History", 1, "1-History"})
            myTableClass.Rows.Add(New Object() {"Music", 1, "1-Music"})
            myTableClass.Rows.Add(New Object() {"Science", 1, "1-Science"})
            myTableClass.Rows.Add(New Object() {"Math", 2, "2-Math"})
            myTableClass.Rows.Add(New Object() {"English", 2, "2-English"})
            myTableClass.Rows.Add(New Object() {"History", 2, "2-History"})
            myTableClass.Rows.Add(New Object() {"Music", 2, "2-Music"})
            myTableClass.Rows.Add(New Object() {"Science", 2, "2-Science"})

            Dim myTableGrades As DataTable
            myTableGrades = myDataSet.Tables.Add("Grades")
            ' Week 1 to Week 7 sit at indexes 0 to 6, Subject at 7 and owner-subject at 8;
            ' SetChildViewStyle hides 7 and 8 by index.
            myTableGrades.Columns.AddRange(New DataColumn() {New DataColumn("Week 1", GetType(System.String)), New DataColumn("Week 2", GetType(System.String)), New DataColumn("Week 3", GetType(System.String)), New DataColumn("Week 4", GetType(System.String)), New DataColumn("Week 5", GetType(System.String)), New DataColumn("Week 6", GetType(System.String)), New DataColumn("Week 7", GetType(System.String)), New DataColumn("Subject", GetType(System.String)), New DataColumn("owner-subject", GetType(System.String))})
            myTableGrades.Rows.Add(New Object() {"76", "80", "85", "89", "90", "93", "99", "Math", "0-Math"})
            myTableGrades.Rows.Add(New Object() {"76", "80", "85", "89", "90", "93", "99", "English", "0-English"})
            myTableGrades.Rows.Add(New Object() {"76", "80", "85", "89", "90", "93", "99", "History", "0-History"})
            myTableGrades.Rows.Add(New Object() {"76", "80", "85", "89", "90", "93", "99", "Music", "0-Music"})
            myTableGrades.Rows.Add(New Object() {"76", "80", "85", "89", "90", "93", "99", "Science", "0-Science"})
            myTableGrades.Rows.Add(New Object() {"76", "80", "85", "89", "90", "93", "99", "Math", "1-Math"})
            myTableGrades.Rows.Add(New Object() {"76", "80", "85", "89", "90", "93", "99", "English", "1-English"})
            myTableGrades.Rows.Add(New Object() {"76", "80", "85", "89", "90", "93", "99", "History", "1-History"})
            myTableGrades.Rows.Add(New Object() {"76", "80", "85", "89", "90", "93", "99", "Music", "1-Music"})
            myTableGrades.Rows.Add(New Object() {"76", "80", "85", "89", "90", "93", "99", "Science", "1-Science"})
            myTableGrades.Rows.Add(New Object() {"76", "80", "85", "89", "90", "93", "99", "Math", "2-Math"})
            myTableGrades.Rows.Add(New Object() {"76", "80", "85", "89", "90", "93", "99", "English", "2-English"})
            myTableGrades.Rows.Add(New Object() {"76", "80", "85", "89", "90", "93", "99", "History", "2-History"})
            myTableGrades.Rows.Add(New Object() {"76", "80", "85", "89", "90", "93", "99", "Music", "2-Music"})
            myTableGrades.Rows.Add(New Object() {"76", "80", "85", "89", "90", "93", "99", "Science", "2-Science"})

            ' The name "Class" is what a child view later reports as ParentRelationName. It links
            ' Students.id to Class.owner; for example, student id 1 gets the five class rows whose
            ' owner is 1.
            myDataSet.Relations.Add("Class", myTableStudents.Columns("id"), myTableClass.Columns("owner"))
            ' Grades has no owner column, so the string key owner-subject, such as "1-Math",
            ' carries both parts. Each value is distinct in Class, so each class row maps to a
            ' single grades row.
            myDataSet.Relations.Add("Grades", myTableClass.Columns("owner-subject"), myTableGrades.Columns("owner-subject"))

        End Sub

        Sub InitSpread()

            'Define the data source (the DataSet);
            'then define the data member; sheet0 uses the table "Students"
            fpSpread1.Sheets(0).OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
            ' Binding the DataSet and then naming "Students" as the member makes the top level
            ' show students, with the two relations available as child levels.
            fpSpread1.Sheets(0).DataSource = myDataSet
            fpSpread1.Sheets(0).DataMember = "Students"
            'set default Font, so every font is the same
            fpSpread1.Sheets(0).DefaultStyle.Font = New Font("宋体", 8)
            fpSpread1.Sheets(0).ColumnHeader.DefaultStyle.Font = New Font("宋体", 8)
            fpSpread1.Sheets(0).RowHeader.DefaultStyle.Font = New Font("宋体", 8)
            'set AlternatingRows color
            fpSpread1.Sheets(0).AlternatingRows(0).BackColor = Color.BlueViolet
            ' Entries 0 and 1 of AlternatingRows alternate down the sheet, giving rows 0, 2, 4
            ' Beige and rows 1, 3, 5 LavenderBlush.
            fpSpread1.Sheets(0).AlternatingRows(0).BackColor = altcolor0
            fpSpread1.Sheets(0).AlternatingRows(1).BackColor = altcolor1

            ' Sets the row header column, index 0 of that axis, to 40 wide.
            fpSpread1.Sheets(0).Models.RowHeaderColumnAxis.SetSize(0, 40)

            'set columnWidth
            fpSpread1.Sheets(0).SetColumnWidth(0, 150)
            ' Column 0 is LastName at 150 and column 1 is FirstName at 310; column 2 is the id
            ' key.
            fpSpread1.Sheets(0).SetColumnWidth(1, 310)

            'ID is a hidden column
            fpSpread1.Sheets(0).Columns(2).Visible = False

        End Sub

        ' Sets up the style of a child view by its parent relation
        ' sv: the child view

        Sub SetChildViewStyle(ByVal sv As SheetView)

            ' One counter serves the row and column loops of both cases.
            Dim iCount As Integer
            Dim math As New GeneralCellType
            Dim english As New GeneralCellType
            Dim history As New GeneralCellType
            Dim music As New GeneralCellType
            Dim science As New GeneralCellType

            ' Each icon is read from an embedded resource by its full manifest name, so these
            ' strings must match the names the assembly embeds.
            math.BackgroundImage = New Picture(System.Drawing.Image.FromStream(Me.GetType().Assembly.GetManifestResourceStream("SpreadWinDemoVB.math.gif")))
            math.CancelEditing()
            english.BackgroundImage = New Picture(System.Drawing.Image.FromStream(Me.GetType().Assembly.GetManifestResourceStream("SpreadWinDemoVB.english.gif")))
            english.CancelEditing()
            history.BackgroundImage = New Picture(System.Drawing.Image.FromStream(Me.GetType().Assembly.GetManifestResourceStream("SpreadWinDemoVB.history.gif")))
            history.CancelEditing()
            music.BackgroundImage = New Picture(System.Drawing.Image.FromStream(Me.GetType().Assembly.GetManifestResourceStream("SpreadWinDemoVB.music.gif")))
            music.CancelEditing()
            science.BackgroundImage = New Picture(System.Drawing.Image.FromStream(Me.GetType().Assembly.GetManifestResourceStream("SpreadWinDemoVB.science.gif")))
            science.CancelEditing()

            'Columns are not auto-sized;
            'cell types are not derived from the data source's column types
            sv.DataAutoSizeColumns = False
            sv.DataAutoCellTypes = False

            ' The relation names come from InitData; a view from any other relation gets only the
            ' two settings above.
            Select Case sv.ParentRelationName

                Case "Class"

                    'add a subject icon column;
                    'width 25, alternating row color

                    sv.Columns.Add(0, 1)
                    ' Inserting at index 0 moves every bound column right by one, which is why the
                    ' hidden indexes below are 2 and 3 and Subject is styled as column 1.
                    sv.Columns(0).Width = 25
                    sv.Columns(0).BackColor = altcolor0
                    ' Icons go by row position, not by the Subject value, so row 0 is Math only
                    ' because InitData adds each owner's rows in that order.
                    sv.Cells(0, 0).CellType = math
                    sv.Cells(1, 0).CellType = english
                    sv.Cells(2, 0).CellType = history
                    sv.Cells(3, 0).CellType = music
                    sv.Cells(4, 0).CellType = science

                    'Hide two columns: the owner id linking to Students
                    'and the owner-subject link key
                    sv.Columns(2).Visible = False
                    ' Index 2 is owner and 3 is owner-subject after the shift from the inserted
                    ' icon column.
                    sv.Columns(3).Visible = False

                    'First level colors
                    'set columnHeader font to italic;
                    'set columnHeader background color;
                    'remove border;
                    'set RowHeader background color

                    sv.ColumnHeader.DefaultStyle.Font = New Font("宋体", 8, FontStyle.Italic)
                    sv.ColumnHeader.DefaultStyle.HorizontalAlignment = CellHorizontalAlignment.Left
                    sv.ColumnHeader.DefaultStyle.BackColor = childheader0
                    sv.ColumnHeader.DefaultStyle.Border = New EmptyBorder
                    sv.RowHeader.DefaultStyle.BackColor = childheader0
                    sv.RowHeader.AutoText = HeaderAutoText.Blank
                    sv.SheetCornerStyle.BackColor = childheader0
                    sv.SheetCornerStyle.Border = New EmptyBorder
                    sv.Columns(1).BackColor = altcolor0
                    sv.Columns(1).Width = 390

                    ' Runs from 0 to RowCount - 1, so a view with no rows skips the loop.
                    For iCount = 0 To sv.RowCount - 1
                        'first level row height is 25
                        sv.Rows(iCount).Height = 25
                    Next

                Case "Grades"

                    ' All nine columns are set to 50, including the two hidden just below.
                    For iCount = 0 To sv.ColumnCount - 1
                        sv.Columns(iCount).Width = 50
                    Next

                    'hide Subject column and owner-subject
                    sv.Columns(7).Visible = False
                    ' No column is inserted at this level, so 7 and 8 are still Subject and
                    ' owner-subject as created in InitData.
                    sv.Columns(8).Visible = False

                    ' Second level colors
                    'set columnHeader style is italic;
                    ' set columnHeader background color;
                    'remove border;
                    'set RowHeader background color

                    sv.ColumnHeader.DefaultStyle.Font = New Font("宋体", 8, FontStyle.Italic)
                    ' Like the first level, the header border is removed; here the row header
                    ' border is also cleared.
                    sv.ColumnHeader.DefaultStyle.Border = New EmptyBorder
                    sv.ColumnHeader.DefaultStyle.BackColor = childheader1
                    sv.SheetCornerStyle.BackColor = childheader1
                    sv.SheetCornerStyle.Border = New EmptyBorder
                    sv.RowHeader.AutoText = HeaderAutoText.Blank
                    sv.RowHeader.DefaultStyle.Border = New EmptyBorder
                    sv.RowHeader.DefaultStyle.BackColor = childheader1

                    ' Second-level rows are made 20 high, smaller than the 25 of the first level.
                    For iCount = 0 To sv.RowCount - 1
                        'second level row height is 20
                        sv.Rows(iCount).Height = 20
                    Next

            End Select

        End Sub

        ''' <summary>
        ''' Raised each time the user expands a row and the control builds a child view; e.SheetView
        ''' is that new view, styled before it shows.
        ''' </summary>
        Private Sub fpSpread1_ChildViewCreated(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ChildViewCreatedEventArgs) Handles fpSpread1.ChildViewCreated
            'style the new child view by its relation
            SetChildViewStyle(e.SheetView)
        End Sub

#End Region

    End Class

End Namespace
