''' <summary>
''' Each handler builds its own DefaultStyleCollection, so commands share no collection state. Only
''' the list box and text box carry results over from one command to the next.
''' </summary>
Public Class DSCForm

    Public Sub New()
        ' The base form must be constructed before InitializeComponent creates the controls and
        ' attaches them to it.
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' The array sized with accstyles.Count gets Count + 1 slots, because Visual Basic takes the
    ''' number as the upper bound. The copy therefore leaves the last slot Nothing.
    ''' </summary>
    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        'this example shows how to use Compose(String,StyleInfo) members of DefaultStyleCollection class.


        'this declares a new instance of DefaultStyleCollection class.
        Dim accstyles As New FarPoint.Win.Spread.DefaultStyleCollection()
        'creates a new instance of Array class in System namespace.
        Dim Array(accstyles.Count) As Object
        'this declares a new instance of StyleInfo class.
        Dim styleInfo1 As New FarPoint.Win.Spread.StyleInfo()

        'uses foreach..Next loop to iterate the NumberAreaStyles array in DefaultStyleCollection class.
        'NumberAreaStyles array contains a set of pre-defined styles (NameStyle).
        'with each loop,retrieves one NamedStyle reference at a time from NumberAreaStyles array into named1 variable.
        'adds the retrieved NamedStyle reference and composes the StyleInfo within accstyles DefaultStyleCollection.
        Dim named1 As FarPoint.Win.Spread.NamedStyle
        ' The loop walks the shared static Styles list, not the accstyles instance. The names
        ' shown come from there.
        For Each named1 In FarPoint.Win.Spread.DefaultStyleCollection.Styles
            'adds each added style to the List box. 
            ListBox1.Items.Add(named1.Name)
            ' The same styleInfo1 instance is passed on every pass, so every name is composed into
            ' one StyleInfo.
            accstyles.Compose(named1.Name, styleInfo1)
        Next named1
        'copies these added values from accstyles DefaultStyleCollection to the array 'Array' starting at index zero. 
        accstyles.CopyTo(Array, 0)

        'when you run this example default styles will be compose in ListBox.


    End Sub

    ''' <summary>
    ''' The list box is never cleared here, so a second run appends below earlier output.
    ''' </summary>
    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        'this example shows how to use Contains(NamedStyle) method of DefaultStyleCollection class.

        'this declares a new instance of DefaultStyleCollection class.
        Dim accstyles As New FarPoint.Win.Spread.DefaultStyleCollection()
        ' This flag is overwritten on every pass and holds only the result for the current style.
        Dim contained As Boolean

        'uses foreach..Next loop to iterate the NumberAreaStyles array in DefaultStyleCollection class.
        'NumberAreaStyles array contains a set of pre-defined styles (NameStyle).
        'with each loop,retrieves one NamedStyle reference at a time from NumberAreaStyles array into named1 variable.
        'adds to List box with item name.
        Dim named1 As FarPoint.Win.Spread.NamedStyle
        ' Each pass adds two entries, a name and then a True or False. With 5 styles the list
        ' grows by 10 lines.
        For Each named1 In FarPoint.Win.Spread.DefaultStyleCollection.Styles
            ' The name must be added before it is selected, as the last item of the list box.
            ListBox1.Items.Add(named1.Name)
            'selects item in the ListBox.
            ListBox1.SetSelected(ListBox1.Items.Count - 1, True)
            'checks the default style using Contains method and finds the selected item using Find method for given style name.
            contained = accstyles.Contains(accstyles.Find(ListBox1.SelectedItem.ToString()))
            ' The Boolean is added as text, so the list alternates between names and "True" or
            ' "False".
            ListBox1.Items.Add(contained.ToString())
        Next named1

        'when you run this example its returns boolean value true and false.

    End Sub

    ''' <summary>
    ''' CopyTo runs inside the loop. Every pass copies the whole collection again from index 0, so
    ''' the array ends the same as after one copy.
    ''' </summary>
    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        'this example shows how to use CopyTo(Array,Int32) method of DefaultStyleCollection class.

        'this declares a new instance of DefaultStyleCollection class.
        Dim accstyles As New FarPoint.Win.Spread.DefaultStyleCollection()
        'creates a new instance of Array class in System namespace.
        Dim Array(accstyles.Count) As Object
        'this declares a new instance of StyleInfo class.
        Dim styleInfo1 As New FarPoint.Win.Spread.StyleInfo()

        'uses foreach..Next loop to iterate the NumberAreaStyles array in DefaultStyleCollection class.
        'NumberAreaStyles array contains a set of pre-defined styles (NameStyle).
        'with each loop,retrieves one NamedStyle reference at a time from NumberAreaStyles array into named1 variable.
        'adds to List box with item name.
        Dim named1 As FarPoint.Win.Spread.NamedStyle
        For Each named1 In FarPoint.Win.Spread.DefaultStyleCollection.Styles
            ' Adding the name first keeps the list box output in the same order as Styles.
            ListBox1.Items.Add(named1.Name)
            'copies the added values from accstyles DefaultStyleCollection to the array 'Array' starting at index zero.
            accstyles.CopyTo(Array, 0)
        Next named1

    End Sub

    ''' <summary>
    ''' Nothing is displayed by this command. The copied array is discarded when the handler
    ''' returns.
    ''' </summary>
    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        'this example shows how to use CopyTo(NamedStyle,Int32) method of DefaultStyleCollection class.

        'this declares a new instance of DefaultStyleCollection class.
        Dim accstyles As New FarPoint.Win.Spread.DefaultStyleCollection()
        'creates a new instance of NamedStyle array.
        Dim Target As FarPoint.Win.Spread.NamedStyle() = New FarPoint.Win.Spread.NamedStyle(accstyles.Count) {}

        'copies the values from accstyles DefaultStyleCollection to the array 'Target' starting at index zero.
        accstyles.CopyTo(CType(Target, System.Array), 0)

    End Sub

    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        'this example shows how to use Find(String) method of DefaultStyleCollection class.

        'this declare a new instance of DefaultStyleCollection class.
        Dim accstyles As New FarPoint.Win.Spread.DefaultStyleCollection()
        ' The same rule applies as in the Contains handler: one result per pass, overwritten each
        ' time.
        Dim contained As Boolean

        'uses foreach..Next loop to iterate the NumberAreaStyles array in DefaultStyleCollection class.
        'NumberAreaStyles array contains a set of pre-defined styles (NameStyle).
        'with each loop,retrieves one NamedStyle reference at a time from NumberAreaStyles array into named1 variable.
        'adds to List box with item name.
        Dim named1 As FarPoint.Win.Spread.NamedStyle
        For Each named1 In FarPoint.Win.Spread.DefaultStyleCollection.Styles
            ' The name is added first, so that the next line selects it as the last item.
            ListBox1.Items.Add(named1.Name)
            'selects item in the ListBox.
            ListBox1.SetSelected(ListBox1.Items.Count - 1, True)
            'checks the default style using Contains method and finds the selected item using Find method for given style name.
            contained = accstyles.Contains(accstyles.Find(ListBox1.SelectedItem.ToString()))
            ' Output alternates between a name and its True or False result, adding two entries
            ' per style.
            ListBox1.Items.Add(contained.ToString())
        Next named1

        'when you run this example it returns boolean value true and false.
    End Sub

    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        'this example shows how to use GetEnumerator() method of DefaultStyleCollection class.

        'this declare a new instance of DefaultStyleCollection class.
        Dim accstyles As New FarPoint.Win.Spread.DefaultStyleCollection()
        'creates a new instance of IEnumerator interface object.
        Dim enumerator As System.Collections.IEnumerator = accstyles.GetEnumerator()

        ' Each pass replaces TextBox1.Text, so only the last element's text remains. An empty
        ' collection leaves the previous text untouched.
        While (enumerator.MoveNext())
            'returns value in text box.
            TextBox1.Text = Convert.ToString(enumerator.Current)

        End While

        'when you run this example enumerator will be returned using text box.
    End Sub

    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        'this example shows how to use IndexOf(NamedStyle) method of DefaultStyleCollection class.

        'this declares a new instance of DefaultStyleCollection class.
        Dim accstyles As New FarPoint.Win.Spread.DefaultStyleCollection()

        'uses foreach..Next loop to iterate the NumberAreaStyles array in DefaultStyleCollection class.
        'NumberAreaStyles array contains a set of pre-defined styles (NameStyle).
        'with each loop,retrieves one NamedStyle reference at a time from NumberAreaStyles array into named1 variable.
        'adds to List box with item name.
        Dim named1 As FarPoint.Win.Spread.NamedStyle
        ' The index is added as an Integer, not a string, and the list box shows its text form.
        For Each named1 In FarPoint.Win.Spread.DefaultStyleCollection.Styles
            'returns the index of specified object.
            ListBox1.Items.Add(accstyles.IndexOf(named1))

        Next named1
        'when you run this example its returns index of object.

    End Sub

    ''' <summary>
    ''' Count is read from a fresh collection, so it does not change between runs.
    ''' </summary>
    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        'this example shows how to use Count property of DefaultStyleCollection class.

        'this declare a new instance of DefaultStyleCollection class.
        Dim accstyles As New FarPoint.Win.Spread.DefaultStyleCollection()
        'returns the number of elements contained in the ArrayList 
        'adds to List box with item name.
        ListBox1.Items.Add(accstyles.Count.ToString())
        'when you run this example it returns the number of elements in the styles.

    End Sub

    ''' <summary>
    ''' Item(0) needs at least one style in the collection.
    ''' </summary>
    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
        'this example shows how to use Item(Int32) property of DefaultStyleCollection class.

        'this declare a new instance of DefaultStyleCollection class.
        Dim accstyles As New FarPoint.Win.Spread.DefaultStyleCollection()
        'returns the style at specified index of DefaultStyleCollection class.
        'adds to List box with item name.
        ListBox1.Items.Add(accstyles.Item(0).Name)

        'when you run this example style will be returned from specified index.
    End Sub

    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        'this ecample shows how to use SyncRoot property of DefaultStyleCollection class.

        'this decalres a new instance of DefaultStyleCollection class.
        Dim accstyles As New FarPoint.Win.Spread.DefaultStyleCollection()
        'returns the object that serves as a synchronization root for the ArrayList.
        ListBox1.Items.Add(accstyles.SyncRoot.ToString())

        'when you run this ecxample retruns the object that serves as a synchronization root for the ArrayList.
    End Sub

    ''' <summary>
    ''' This handler and the HeaderDefault handler do the same work. Both add the data-area result
    ''' first and the header result second.
    ''' </summary>
    Private Sub MenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
        'this example shows how to use DataAreaDefault property of DefaultStyleCollection class.

        'this declare a new instance of DefaultStyleCollection class.
        Dim accstyles As New FarPoint.Win.Spread.DefaultStyleCollection()
        'checks the default style using Contains method and finds the selected item using DataAreaDefault property for given style name.
        Dim data As Boolean = accstyles.Contains(FarPoint.Win.Spread.DefaultStyleCollection.DataAreaDefault)
        'checks the default style using Contains method and finds the selected item using HeaderDefault property for given style name.
        Dim header As Boolean = accstyles.Contains(FarPoint.Win.Spread.DefaultStyleCollection.HeaderDefault)
        'adds to List box with item name.
        ListBox1.Items.Add(data.ToString())
        ' The header result is always the second of the two lines this command adds.
        ListBox1.Items.Add(header.ToString())

        'when you run this example its returns boolean value true and false.
    End Sub

    Private Sub MenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem16.Click
        'this example shows how to use HeaderDefault property of DefaultStyleCollection class.

        'this declare a new instance of DefaultStyleCollection class.
        Dim accstyles As New FarPoint.Win.Spread.DefaultStyleCollection()
        'checks the default style using Contains method and finds the selected item using DataAreaDefault property for given style name.
        Dim data As Boolean = accstyles.Contains(FarPoint.Win.Spread.DefaultStyleCollection.DataAreaDefault)
        'checks the default style using Contains method and finds the selected item using HeaderDefault property for given style name.
        Dim header As Boolean = accstyles.Contains(FarPoint.Win.Spread.DefaultStyleCollection.HeaderDefault)
        'adds to List box with item name.
        ListBox1.Items.Add(data.ToString())
        ' The output order matches the DataAreaDefault handler: data first, then header.
        ListBox1.Items.Add(header.ToString())

        'when you run this example its returns boolean value true and false.
    End Sub

    ''' <summary>
    ''' This is the only command that clears the outputs. Every other command appends to the list
    ''' box or overwrites the text box.
    ''' </summary>
    Private Sub MenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem17.Click
        'this example restore all the properties.

        'this restores the sheetview.
        FpSpread1.Reset()
        'this clears the values in ListBox.
        ListBox1.Items.Clear()
        'this clears the values in TextBox
        TextBox1.Clear()

    End Sub
End Class
