' Demonstrates DateTimeCellType settings on the first sheet of FpSpread1, one menu handler per
' example. Each handler builds a new DateTimeCellType, sets its format properties, attaches it to
' cell (0,0) (and sometimes (1,0)), then writes a value, so whichever item was clicked last
' decides what those cells show. ListBox1 collects the Boolean results of the Deserialize and
' IsValid examples, and MenuItem11 clears both the grid and that list. MenuItem18 writes the cell
' type's settings to mydt.xml in the startup folder inside a DateTime element, and MenuItem17
' searches for that element when reading the file back.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Partial Public Class DateTimeForm

    Public Sub New()
        ' The base Form constructor must run before InitializeComponent, which creates FpSpread1,
        ' ListBox1 and the menu items that every handler below relies on.
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Does nothing, so the grid stays in its designer state until a menu item is chosen.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Uses upper-case AM/PM strings with the combined short-date and long-time format; Now()
    ''' stamps the cell with the moment of the click.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Dim dtct As New DateTimeCellType
        dtct.AMString = "AM"
        dtct.PMString = "PM"
        dtct.DateTimeFormat = DateTimeFormat.ShortDateLongTimeWithAMPM
        FpSpread1.ActiveSheet.Cells(0, 0).CellType = dtct
        FpSpread1.ActiveSheet.Cells(0, 0).Value = Now()
    End Sub

    ''' <summary>
    ''' Same as MenuItem2 but with lower-case am/pm and "-" as the date separator in place of the
    ''' culture's own.
    ''' </summary>
    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        Dim dtct As New DateTimeCellType
        dtct.AMString = "am"
        dtct.PMString = "pm"
        dtct.DateTimeFormat = DateTimeFormat.ShortDateLongTimeWithAMPM
        dtct.DateSeparator = "-"
        FpSpread1.ActiveSheet.Cells(0, 0).CellType = dtct
        FpSpread1.ActiveSheet.Cells(0, 0).Value = Now()
    End Sub

    ''' <summary>
    ''' Uses exactly the same settings as MenuItem4_Click, so both menu items produce the same cell.
    ''' </summary>
    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Dim dtct As New DateTimeCellType
        dtct.AMString = "am"
        dtct.PMString = "pm"
        dtct.DateTimeFormat = DateTimeFormat.ShortDateLongTimeWithAMPM
        dtct.DateSeparator = "-"
        FpSpread1.ActiveSheet.Cells(0, 0).CellType = dtct
        FpSpread1.ActiveSheet.Cells(0, 0).Value = Now()
    End Sub

    ''' <summary>
    ''' Both sample dates fall outside the 1990-01-01 to 2010-12-31 range: 2011-09-12 is after
    ''' MaximumDate and 1989-09-12 is before MinimumDate. One cell type instance is shared by both
    ''' cells.
    ''' </summary>
    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        Dim dtct As New DateTimeCellType
        dtct.DateTimeFormat = DateTimeFormat.ShortDate
        dtct.MaximumDate = New Date(2010, 12, 31)
        dtct.MinimumDate = New Date(1990, 1, 1)
        FpSpread1.ActiveSheet.Cells(0, 0).CellType = dtct
        FpSpread1.ActiveSheet.Cells(0, 0).Value = New Date(2011, 9, 12)
        FpSpread1.ActiveSheet.Cells(1, 0).CellType = dtct
        FpSpread1.ActiveSheet.Cells(1, 0).Value = New Date(1989, 9, 12)

    End Sub

    ''' <summary>
    ''' Both sample times fall outside the 11:00:00 to 15:59:59 window: 08:12:50 is earlier than
    ''' MinimumTime and 18:25:30 is later than MaximumTime. The values are TimeSpan objects, not
    ''' Date, matching the time-only LongTime format.
    ''' </summary>
    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        Dim dtct As New DateTimeCellType
        dtct.DateTimeFormat = DateTimeFormat.LongTime
        dtct.MaximumTime = New TimeSpan(15, 59, 59)
        dtct.MinimumTime = New TimeSpan(11, 0, 0)
        FpSpread1.ActiveSheet.Cells(0, 0).CellType = dtct
        FpSpread1.ActiveSheet.Cells(0, 0).Value = New TimeSpan(8, 12, 50)
        FpSpread1.ActiveSheet.Cells(1, 0).CellType = dtct
        FpSpread1.ActiveSheet.Cells(1, 0).Value = New TimeSpan(18, 25, 30)
    End Sub

    ''' <summary>
    ''' Short date format with SpinButton turned on for the cell.
    ''' </summary>
    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        Dim dtct As New DateTimeCellType
        dtct.DateTimeFormat = DateTimeFormat.ShortDate
        dtct.SpinButton = True
        FpSpread1.ActiveSheet.Cells(0, 0).CellType = dtct
        FpSpread1.ActiveSheet.Cells(0, 0).Value = Now()
    End Sub

    ''' <summary>
    ''' Overrides both separators, "-" between date parts and "/" between time parts, on the
    ''' combined date-and-time format.
    ''' </summary>
    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        Dim dtct As New DateTimeCellType
        dtct.AMString = "am"
        dtct.PMString = "pm"
        dtct.DateTimeFormat = DateTimeFormat.ShortDateLongTimeWithAMPM
        dtct.DateSeparator = "-"
        dtct.TimeSeparator = "/"
        FpSpread1.ActiveSheet.Cells(0, 0).CellType = dtct
        FpSpread1.ActiveSheet.Cells(0, 0).Value = Now()

    End Sub

    ''' <summary>
    ''' UserDefined makes the cell use the UserDefinedFormat pattern rather than a built-in format;
    ''' the pattern separates the time fields with " - ".
    ''' </summary>
    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        Dim dtct As New DateTimeCellType
        dtct.AMString = "am"
        dtct.PMString = "pm"
        dtct.DateTimeFormat = DateTimeFormat.UserDefined
        dtct.UserDefinedFormat = "hh - mm - ss"
        FpSpread1.ActiveSheet.Cells(0, 0).CellType = dtct
        FpSpread1.ActiveSheet.Cells(0, 0).Value = Now()
    End Sub

    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        ' Reset returns the spread control to its default state, removing every cell type and
        ' value set by the other handlers; clearing ListBox1 drops the logged Deserialize and
        ' IsValid results.
        FpSpread1.Reset()
        ListBox1.Items.Clear()
    End Sub

    ''' <summary>
    ''' The name arrays must keep their order: seven day names starting at Sunday and twelve month
    ''' names starting at January. With "dddd  MMMM d,  yyyy" read as .NET-style tokens, 12
    ''' September 2011 (a Monday) would appear as "Monday  Sep 12,  2011", since MonthNames holds
    ''' the abbreviations; the double spaces are literal.
    ''' </summary>
    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        Dim dtct As New DateTimeCellType
        Dim DayNames() As String = {"Sunday", "Monday", "Tuesday", "Wednesday", "Thursday", "Friday", "Saturday"}
        Dim Months() As String = {"Jan", "Feb", "Mar", "Apr", "May", "June", "July", "Aug", "Sep", "Oct", "Nov", "Dec"}
        Dim ShortDayNames() As String = {"SU", "M", "T", "W", "TH", "F", "S"}
        Dim ShortMonthNames() As String = {"J", "F", "M", "A", "MY", "J", "JY", "AG", "S", "O", "N", "D"}

        dtct.DateTimeFormat = DateTimeFormat.UserDefined
        dtct.UserDefinedFormat = "dddd  MMMM d,  yyyy"
        dtct.DayNames = DayNames
        dtct.MonthNames = Months
        dtct.ShortDayNames = ShortDayNames
        dtct.ShortMonthNames = ShortMonthNames
        FpSpread1.ActiveSheet.Cells(0, 0).CellType = dtct
        FpSpread1.ActiveSheet.Cells(0, 0).Value = Now()
        ' Widens column 0 to 130 to fit the longer custom text.
        FpSpread1.ActiveSheet.Columns(0).Width = 130
    End Sub

    ''' <summary>
    ''' Same settings and output as MenuItem12_Click.
    ''' </summary>
    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
        Dim dtct As New DateTimeCellType
        Dim DayNames() As String = {"Sunday", "Monday", "Tuesday", "Wednesday", "Thursday", "Friday", "Saturday"}
        Dim Months() As String = {"Jan", "Feb", "Mar", "Apr", "May", "June", "July", "Aug", "Sep", "Oct", "Nov", "Dec"}
        Dim ShortDayNames() As String = {"SU", "M", "T", "W", "TH", "F", "S"}
        Dim ShortMonthNames() As String = {"J", "F", "M", "A", "MY", "J", "JY", "AG", "S", "O", "N", "D"}

        dtct.DateTimeFormat = DateTimeFormat.UserDefined
        dtct.UserDefinedFormat = "dddd  MMMM d,  yyyy"
        dtct.DayNames = DayNames
        dtct.MonthNames = Months
        dtct.ShortDayNames = ShortDayNames
        dtct.ShortMonthNames = ShortMonthNames
        FpSpread1.ActiveSheet.Cells(0, 0).CellType = dtct
        FpSpread1.ActiveSheet.Cells(0, 0).Value = Now()
        FpSpread1.ActiveSheet.Columns(0).Width = 130
    End Sub

    ''' <summary>
    ''' "ddd" and "MMM" are the short tokens, so the day and month come from the one- and two-letter
    ''' ShortDayNames and ShortMonthNames arrays rather than the full lists.
    ''' </summary>
    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        Dim dtct As New DateTimeCellType
        Dim DayNames() As String = {"Sunday", "Monday", "Tuesday", "Wednesday", "Thursday", "Friday", "Saturday"}
        Dim Months() As String = {"Jan", "Feb", "Mar", "Apr", "May", "June", "July", "Aug", "Sep", "Oct", "Nov", "Dec"}
        Dim ShortDayNames() As String = {"SU", "M", "T", "W", "TH", "F", "S"}
        Dim ShortMonthNames() As String = {"J", "F", "M", "A", "MY", "J", "JY", "AG", "S", "O", "N", "D"}

        dtct.DateTimeFormat = DateTimeFormat.UserDefined
        dtct.UserDefinedFormat = "ddd MMM d,  yyyy"
        dtct.DayNames = DayNames
        dtct.MonthNames = Months
        dtct.ShortDayNames = ShortDayNames
        dtct.ShortMonthNames = ShortMonthNames
        FpSpread1.ActiveSheet.Cells(0, 0).CellType = dtct
        FpSpread1.ActiveSheet.Cells(0, 0).Value = Now()
        FpSpread1.ActiveSheet.Columns(0).Width = 130
    End Sub

    ''' <summary>
    ''' Mixes a full day name ("dddd") with a short month name ("MMM").
    ''' </summary>
    Private Sub MenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
        Dim dtct As New DateTimeCellType
        Dim DayNames() As String = {"Sunday", "Monday", "Tuesday", "Wednesday", "Thursday", "Friday", "Saturday"}
        Dim Months() As String = {"Jan", "Feb", "Mar", "Apr", "May", "June", "July", "Aug", "Sep", "Oct", "Nov", "Dec"}
        Dim ShortDayNames() As String = {"SU", "M", "T", "W", "TH", "F", "S"}
        Dim ShortMonthNames() As String = {"J", "F", "M", "A", "MY", "J", "JY", "AG", "S", "O", "N", "D"}

        dtct.DateTimeFormat = DateTimeFormat.UserDefined
        dtct.UserDefinedFormat = "dddd  MMM d,  yyyy"
        dtct.DayNames = DayNames
        dtct.MonthNames = Months
        dtct.ShortDayNames = ShortDayNames
        dtct.ShortMonthNames = ShortMonthNames
        FpSpread1.ActiveSheet.Cells(0, 0).CellType = dtct
        FpSpread1.ActiveSheet.Cells(0, 0).Value = Now()
        FpSpread1.ActiveSheet.Columns(0).Width = 130
    End Sub

    ''' <summary>
    ''' Builds the same cell type as MenuItem18_Click, shows it in cell (0,0), then overwrites its
    ''' settings from the saved XML.
    ''' </summary>
    Private Sub MenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem17.Click
        Dim dtct As New DateTimeCellType
        Dim DayNames() As String = {"Sunday", "Monday", "Tuesday", "Wednesday", "Thursday", "Friday", "Saturday"}
        Dim Months() As String = {"Jan", "Feb", "Mar", "Apr", "May", "June", "July", "Aug", "Sep", "Oct", "Nov", "Dec"}
        Dim ShortDayNames() As String = {"SU", "M", "T", "W", "TH", "F", "S"}
        Dim ShortMonthNames() As String = {"J", "F", "M", "A", "MY", "J", "JY", "AG", "S", "O", "N", "D"}

        dtct.DateTimeFormat = DateTimeFormat.UserDefined
        dtct.UserDefinedFormat = "dddd  MMM d,  yyyy"
        dtct.DayNames = DayNames
        dtct.MonthNames = Months
        dtct.ShortDayNames = ShortDayNames
        dtct.ShortMonthNames = ShortMonthNames
        FpSpread1.ActiveSheet.Cells(0, 0).CellType = dtct
        FpSpread1.ActiveSheet.Cells(0, 0).Value = Now()
        FpSpread1.ActiveSheet.Columns(0).Width = 130


        ' Without a saved file there is nothing to load, so Serialize must be run first to write mydt.xml.
        ' The path must match the one used in MenuItem18_Click.
        Dim doc As New Xml.XmlDocument
        ' With no resolver, loading the file does not fetch any external DTD or entity that the
        ' file refers to.
        doc.XmlResolver = Nothing
        ' On a missing file the handler returns early: the cell keeps the settings built above and
        ' nothing is added to ListBox1.
        If Not IO.File.Exists(Application.StartupPath & "\mydt.xml") Then Exit Sub
        doc.Load(Application.StartupPath & "\mydt.xml")
        ' The first top-level node is the XML declaration written by WriteStartDocument, so the
        ' loop steps through siblings until it reaches the DateTime element; if no such element
        ' exists, root becomes Nothing and reading root.Name throws a NullReferenceException.
        Dim root As Xml.XmlNode = doc.FirstChild
        Do While Not root.Name.Equals("DateTime")
            root = root.NextSibling
        Loop
        ' A new XmlNodeReader sits before its first node, so one Read moves it onto the DateTime
        ' element where Deserialize expects to start.
        Dim nodereader As New Xml.XmlNodeReader(root)
        nodereader.Read()

        ' Deserialize applies the stored settings to dtct and its Boolean result is logged as
        ' "True" or "False".
        Dim bs As Boolean = dtct.Deserialize(nodereader)
        ListBox1.Items.Add(bs.ToString())

    End Sub

    Private Sub MenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem18.Click
        Dim dtct As New DateTimeCellType
        Dim DayNames() As String = {"Sunday", "Monday", "Tuesday", "Wednesday", "Thursday", "Friday", "Saturday"}
        Dim Months() As String = {"Jan", "Feb", "Mar", "Apr", "May", "June", "July", "Aug", "Sep", "Oct", "Nov", "Dec"}
        Dim ShortDayNames() As String = {"SU", "M", "T", "W", "TH", "F", "S"}
        Dim ShortMonthNames() As String = {"J", "F", "M", "A", "MY", "J", "JY", "AG", "S", "O", "N", "D"}


        dtct.DateTimeFormat = DateTimeFormat.UserDefined
        dtct.UserDefinedFormat = "dddd  MMM d,  yyyy"
        dtct.DayNames = DayNames
        dtct.MonthNames = Months
        dtct.ShortDayNames = ShortDayNames
        dtct.ShortMonthNames = ShortMonthNames
        FpSpread1.ActiveSheet.Cells(0, 0).CellType = dtct
        FpSpread1.ActiveSheet.Cells(0, 0).Value = Now()
        FpSpread1.ActiveSheet.Columns(0).Width = 130

        ' Must be the same path that MenuItem17_Click reads.
        Dim path As String = Application.StartupPath & "\mydt.xml"
        Dim xmlfile As System.IO.Stream
        ' FileMode.Create replaces any earlier mydt.xml, so only the latest save is kept.
        xmlfile = IO.File.Open(path, IO.FileMode.Create)

        Dim xmlwriter As New System.Xml.XmlTextWriter(xmlfile, System.Text.Encoding.UTF8)

        xmlwriter.Formatting = Xml.Formatting.Indented
        xmlwriter.Indentation = 2

        xmlwriter.WriteStartDocument()
        ' The DateTime wrapper is the element MenuItem17_Click searches for; Serialize writes the
        ' cell type's settings inside it.
        xmlwriter.WriteStartElement("DateTime")
        dtct.Serialize(xmlwriter)
        xmlwriter.WriteEndElement()
        xmlwriter.WriteEndDocument()

        ' Closing the XmlTextWriter flushes the buffered XML and also closes the underlying file
        ' stream.
        xmlwriter.Close()

    End Sub

    ''' <summary>
    ''' Repeats the MenuItem6 setup, then asks the cell type whether the value in cell (0,0),
    ''' 2011-09-12, passes its checks against the 1990 to 2010 range; the result is logged to
    ''' ListBox1.
    ''' </summary>
    Private Sub MenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem19.Click
        Dim dtct As New DateTimeCellType
        dtct.DateTimeFormat = DateTimeFormat.ShortDate
        dtct.MaximumDate = New Date(2010, 12, 31)
        dtct.MinimumDate = New Date(1990, 1, 1)
        FpSpread1.ActiveSheet.Cells(0, 0).CellType = dtct
        FpSpread1.ActiveSheet.Cells(0, 0).Value = New Date(2011, 9, 12)
        FpSpread1.ActiveSheet.Cells(1, 0).CellType = dtct
        FpSpread1.ActiveSheet.Cells(1, 0).Value = New Date(1989, 9, 12)

        Dim ds As Boolean = dtct.IsValid(FpSpread1.ActiveSheet.Cells(0, 0).Value)
        ListBox1.Items.Add(ds.ToString())

    End Sub

    ''' <summary>
    ''' Same full-name format as MenuItem12, plus SetCalendarText called with the two strings
    ''' "Accept" and "Decline".
    ''' </summary>
    Private Sub MenuItem20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem20.Click
        Dim dtct As New DateTimeCellType
        Dim DayNames() As String = {"Sunday", "Monday", "Tuesday", "Wednesday", "Thursday", "Friday", "Saturday"}
        Dim Months() As String = {"Jan", "Feb", "Mar", "Apr", "May", "June", "July", "Aug", "Sep", "Oct", "Nov", "Dec"}
        Dim ShortDayNames() As String = {"SU", "M", "T", "W", "TH", "F", "S"}
        Dim ShortMonthNames() As String = {"J", "F", "M", "A", "MY", "J", "JY", "AG", "S", "O", "N", "D"}

        Dim accept As String = "Accept"
        Dim decline As String = "Decline"
        dtct.DateTimeFormat = DateTimeFormat.UserDefined
        dtct.UserDefinedFormat = "dddd  MMMM d,  yyyy"
        dtct.DayNames = DayNames
        dtct.MonthNames = Months
        dtct.ShortDayNames = ShortDayNames
        dtct.ShortMonthNames = ShortMonthNames
        dtct.SetCalendarText(accept, decline)
        FpSpread1.ActiveSheet.Cells(0, 0).CellType = dtct
        FpSpread1.ActiveSheet.Cells(0, 0).Value = Now()
        FpSpread1.ActiveSheet.Columns(0).Width = 130

    End Sub

    ''' <summary>
    ''' Uses the SetCalendarText overload that also takes the four name arrays, passing the same
    ''' arrays already assigned to the name properties above.
    ''' </summary>
    Private Sub MenuItem21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem21.Click
        Dim dtct As New DateTimeCellType
        Dim DayNames() As String = {"Sunday", "Monday", "Tuesday", "Wednesday", "Thursday", "Friday", "Saturday"}
        Dim Months() As String = {"Jan", "Feb", "Mar", "Apr", "May", "June", "July", "Aug", "Sep", "Oct", "Nov", "Dec"}
        Dim ShortDayNames() As String = {"SU", "M", "T", "W", "TH", "F", "S"}
        Dim ShortMonthNames() As String = {"J", "F", "M", "A", "MY", "J", "JY", "AG", "S", "O", "N", "D"}

        Dim accept As String = "Accept"
        Dim decline As String = "Decline"
        dtct.DateTimeFormat = DateTimeFormat.UserDefined
        dtct.UserDefinedFormat = "dddd  MMMM d,  yyyy"
        dtct.DayNames = DayNames
        dtct.MonthNames = Months
        dtct.ShortDayNames = ShortDayNames
        dtct.ShortMonthNames = ShortMonthNames
        dtct.SetCalendarText(DayNames, Months, ShortDayNames, ShortMonthNames, accept, decline)
        FpSpread1.ActiveSheet.Cells(0, 0).CellType = dtct
        FpSpread1.ActiveSheet.Cells(0, 0).Value = Now()
        FpSpread1.ActiveSheet.Columns(0).Width = 130

    End Sub
End Class
