Option Strict Off
Option Explicit On 

''' <summary>
''' This is the launcher window. The menu and picture are set up in frmMain.Designer.vb, and this
''' part holds only the Click handlers. Each handler is bound by its Handles clause to a WithEvents
''' field. If a menu item is renamed or removed in the designer, the matching Handles clause must
''' change too, or the project will not compile.
''' </summary>
Public Class frmMain

    ''' <summary>
    ''' InitializeComponent must run before the form is used. It assigns the WithEvents menu fields,
    ''' and that assignment is what attaches the Handles-bound Click handlers.
    ''' </summary>
    Public Sub New()
        ' When written out, MyBase.New must be the first statement of the constructor. It runs the
        ' Form base constructor, so the Controls collection exists before InitializeComponent adds
        ' the menu and picture to it.
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#Region "Main Code"

    ''' <summary>
    ''' Windows Forms needs a single-threaded apartment on the UI thread. Without this attribute,
    ''' features such as the clipboard, drag and drop and common dialogs fail.
    ''' </summary>
    <STAThread()> _
    Public Shared Sub Main()
        ' Application.Run returns only when this window closes. Closing it ends the message loop
        ' and the program, even if sample windows are still open.
        System.Windows.Forms.Application.Run(My.Forms.frmMain)
    End Sub

#End Region

#Region "Call Methods"
#Region "A - D"
    ''' <summary>
    ''' Every handler in this class follows the same pattern. It builds a new sample form and opens
    ''' it modelessly with Show, so it returns at once. Clicking the same entry again opens another
    ''' copy rather than reusing the first. No reference is kept here; an open window stays alive
    ''' through the application's list of open forms.
    ''' </summary>
    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        ' The variable is typed as the sample's own class rather than Form. Any member that class
        ' adds can be set between construction and Show without a cast.
        Dim aForm As AlternatingRowForm
        ' The sample's constructor runs here, on the UI thread, while the click is still being
        ' handled. A slow constructor freezes the launcher until it returns. An exception thrown
        ' there leaves the handler before Show, so no window appears.
        aForm = New AlternatingRowForm
        ' Show gets no owner argument, so the sample is an independent top-level window. It does
        ' not stay above the launcher and is not minimized along with it.
        aForm.Show()
    End Sub

    ''' <summary>
    ''' sender is the MenuItem4 instance and e carries no data, and the body reads neither. Only the
    ''' Handles clause ties this body to its menu entry, so moving the body to another entry means
    ''' changing just that clause.
    ''' </summary>
    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        Dim aForm As AutoSizeForm
        aForm = New AutoSizeForm
        aForm.Show()
    End Sub

    ''' <summary>
    ''' This starts a run of five BaseSheet forms on MenuItem5 to MenuItem9, in the order Axis,
    ''' Data, Selection, Span, Style. The DS forms on MenuItem25 to MenuItem29 and the ISheet forms
    ''' on MenuItem58 to MenuItem62 keep the same order.
    ''' </summary>
    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        Dim aForm As BaseSheetAxisModelForm
        aForm = New BaseSheetAxisModelForm
        aForm.Show()
    End Sub

    ''' <summary>
    ''' The class name appears on both the Dim line and the New line. When a handler is copied for a
    ''' new sample, both must change together.
    ''' </summary>
    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        Dim aForm As BaseSheetDataModelForm
        aForm = New BaseSheetDataModelForm
        aForm.Show()
    End Sub

    ''' <summary>
    ''' Each click builds a fresh instance, so two open copies of this sample keep separate state
    ''' and do not affect each other.
    ''' </summary>
    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        Dim aForm As BaseSheetSelectionModelForm
        aForm = New BaseSheetSelectionModelForm
        aForm.Show()
    End Sub

    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        Dim aForm As BaseSheetSpanModelForm
        aForm = New BaseSheetSpanModelForm
        aForm.Show()
    End Sub

    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        Dim aForm As BaseSheetStyleModelForm
        aForm = New BaseSheetStyleModelForm
        aForm.Show()
    End Sub

    ''' <summary>
    ''' If ButtonCellTypeForm is renamed or removed, this handler stops compiling along with the
    ''' class.
    ''' </summary>
    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        Dim aForm As ButtonCellTypeForm
        aForm = New ButtonCellTypeForm
        aForm.Show()
    End Sub

    ''' <summary>
    ''' CellForm and CellRangeForm on MenuItem12 are separate classes. A change to one sample does
    ''' not reach the other.
    ''' </summary>
    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        Dim aForm As CellForm
        aForm = New CellForm
        aForm.Show()
    End Sub

    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        Dim aForm As CellRangeForm
        aForm = New CellRangeForm
        aForm.Show()
    End Sub

    ''' <summary>
    ''' The handler passes nothing to the new form, so CharacterSetForm must set itself up entirely
    ''' in its own constructor or Load.
    ''' </summary>
    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
        Dim aForm As CharacterSetForm
        aForm = New CharacterSetForm
        aForm.Show()
    End Sub

    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        Dim aForm As CheckBoxForm
        aForm = New CheckBoxForm
        aForm.Show()
    End Sub

    ''' <summary>
    ''' MenuItem15, MenuItem16 and MenuItem17 open three distinct classes: ColumnForm,
    ''' ColumnHeaderForm and ColumnsForm. Singular and plural names are different samples. The row
    ''' counterparts sit on MenuItem80 to MenuItem82.
    ''' </summary>
    Private Sub MenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
        Dim aForm As ColumnForm
        aForm = New ColumnForm
        aForm.Show()
    End Sub

    Private Sub MenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem16.Click
        Dim aForm As ColumnHeaderForm
        aForm = New ColumnHeaderForm
        aForm.Show()
    End Sub

    Private Sub MenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem17.Click
        Dim aForm As ColumnsForm
        aForm = New ColumnsForm
        aForm.Show()
    End Sub

    ''' <summary>
    ''' The launcher keeps no handle to the ComboBoxForm it opens, so it cannot close or refresh
    ''' that window later.
    ''' </summary>
    Private Sub MenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem18.Click
        Dim aForm As ComboBoxForm
        aForm = New ComboBoxForm
        aForm.Show()
    End Sub

    ''' <summary>
    ''' CurrencyForm, CurrencyNegForm on MenuItem20 and CurrencyPosForm on MenuItem21 are three
    ''' independent classes. Each opens in its own window with its own state.
    ''' </summary>
    Private Sub MenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem19.Click
        Dim aForm As CurrencyForm
        aForm = New CurrencyForm
        aForm.Show()
    End Sub

    Private Sub MenuItem20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem20.Click
        Dim aForm As CurrencyNegForm
        aForm = New CurrencyNegForm
        aForm.Show()
    End Sub

    Private Sub MenuItem21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem21.Click
        Dim aForm As CurrencyPosForm
        aForm = New CurrencyPosForm
        aForm.Show()
    End Sub

    Private Sub MenuItem22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem22.Click
        Dim aForm As CursorTypeForm
        aForm = New CursorTypeForm
        aForm.Show()
    End Sub

    ''' <summary>
    ''' DateTimeForm and DTFormatForm on MenuItem24 are distinct classes, even though both names
    ''' concern dates.
    ''' </summary>
    Private Sub MenuItem23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem23.Click
        Dim aForm As DateTimeForm
        aForm = New DateTimeForm
        aForm.Show()
    End Sub

    Private Sub MenuItem24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem24.Click
        Dim aForm As DTFormatForm
        aForm = New DTFormatForm
        aForm.Show()
    End Sub

    ''' <summary>
    ''' MenuItem25 to MenuItem29 carry the DefaultSheetAxisModel through DefaultSheetStyleModel
    ''' texts in the designer. Their form class names are shorter than the menu texts, so pair them
    ''' by item number.
    ''' </summary>
    Private Sub MenuItem25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem25.Click
        Dim aForm As DSAMForm
        aForm = New DSAMForm
        aForm.Show()
    End Sub

    Private Sub MenuItem26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem26.Click
        Dim aForm As DSDMForm
        aForm = New DSDMForm
        aForm.Show()
    End Sub

    Private Sub MenuItem27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem27.Click
        Dim aForm As DSSelMForm
        aForm = New DSSelMForm
        aForm.Show()
    End Sub

    Private Sub MenuItem28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem28.Click
        Dim aForm As DSSpanMForm
        aForm = New DSSpanMForm
        aForm.Show()
    End Sub

    Private Sub MenuItem29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem29.Click
        Dim aForm As DSStyleMForm
        aForm = New DSStyleMForm
        aForm.Show()
    End Sub

    ''' <summary>
    ''' DefaultSkinsForm is a separate class from SheetSkinForm on MenuItem91.
    ''' </summary>
    Private Sub MenuItem30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem30.Click
        Dim aForm As DefaultSkinsForm
        aForm = New DefaultSkinsForm
        aForm.Show()
    End Sub

    ''' <summary>
    ''' The menu text for this entry is DefaultStyleCollection.
    ''' </summary>
    Private Sub MenuItem31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem31.Click
        Dim aForm As DSCForm
        aForm = New DSCForm
        aForm.Show()
    End Sub

    ''' <summary>
    ''' This is the last handler in the A - D group. No handler in this class is bound to
    ''' MenuItem33, so the next handler is MenuItem34.
    ''' </summary>
    Private Sub MenuItem32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem32.Click
        Dim aForm As DocumentModelForm
        aForm = New DocumentModelForm
        aForm.Show()
    End Sub

#End Region
#Region "E - I"
    Private Sub MenuItem34_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem34.Click
        Dim aForm As EditBaseForm
        aForm = New EditBaseForm
        aForm.Show()
    End Sub

    Private Sub MenuItem35_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem35.Click
        Dim aForm As EditEnterActionForm
        aForm = New EditEnterActionForm
        aForm.Show()
    End Sub

    Private Sub MenuItem36_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem36.Click
        Dim aForm As EnumerationsForm
        aForm = New EnumerationsForm
        aForm.Show()
    End Sub

    ''' <summary>
    ''' FpSpreadForm and FpSpreadEventsForm on MenuItem38 are separate classes and open separate
    ''' windows.
    ''' </summary>
    Private Sub MenuItem37_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem37.Click
        Dim aForm As FpSpreadForm
        aForm = New FpSpreadForm
        aForm.Show()
    End Sub

    Private Sub MenuItem38_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem38.Click
        Dim aForm As FpSpreadEventsForm
        aForm = New FpSpreadEventsForm
        aForm.Show()
    End Sub

    Private Sub MenuItem39_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem39.Click
        Dim aForm As GeneralForm
        aForm = New GeneralForm
        aForm.Show()
    End Sub

    ''' <summary>
    ''' Nothing is disposed here. Once Show returns, the lifetime of the GridLineForm window is
    ''' governed by the window itself.
    ''' </summary>
    Private Sub MenuItem40_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem40.Click
        Dim aForm As GridLineForm
        aForm = New GridLineForm
        aForm.Show()
    End Sub

    Private Sub MenuItem41_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem41.Click
        Dim aForm As HeaderAutoTextForm
        aForm = New HeaderAutoTextForm
        aForm.Show()
    End Sub
    ''' <summary>
    ''' The menu text for this entry is HorizontalPosition.
    ''' </summary>
    Private Sub MenuItem42_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem42.Click
        Dim aForm As HPForm
        aForm = New HPForm
        aForm.Show()
    End Sub

    ''' <summary>
    ''' Because Show does not wait, a user can open HyperlinkForm and go back to the launcher menu
    ''' at once.
    ''' </summary>
    Private Sub MenuItem43_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem43.Click
        Dim aForm As HyperlinkForm
        aForm = New HyperlinkForm
        aForm.Show()
    End Sub

    ''' <summary>
    ''' Several entries in this group open forms whose names differ from the menu text. Examples are
    ''' ICustomFunctionSupport, ICustomNameSupport, IDataSourceSupport, IDisjointSelections,
    ''' IEditor, IExpressionSupport and IRangeSupport. The designer text and this handler are the
    ''' only link between them.
    ''' </summary>
    Private Sub MenuItem44_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem44.Click
        Dim aForm As ICalcForm
        aForm = New ICalcForm
        aForm.Show()
    End Sub

    ''' <summary>
    ''' As with the other I-prefixed entries, the form is shown directly. No interface value is
    ''' created or passed in by the launcher.
    ''' </summary>
    Private Sub MenuItem45_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem45.Click
        Dim aForm As IChildModelForm
        aForm = New IChildModelForm
        aForm.Show()
    End Sub

    Private Sub MenuItem46_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem46.Click
        Dim aForm As ICFSForm
        aForm = New ICFSForm
        aForm.Show()

    End Sub

    Private Sub MenuItem47_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem47.Click
        Dim aForm As ICNSForm
        aForm = New ICNSForm
        aForm.Show()
    End Sub

    Private Sub MenuItem48_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem48.Click
        Dim aForm As IDSSForm
        aForm = New IDSSForm
        aForm.Show()
    End Sub

    Private Sub MenuItem49_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem49.Click
        Dim aForm As DisjointSelectionsForm
        aForm = New DisjointSelectionsForm
        aForm.Show()
    End Sub

    Private Sub MenuItem50_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem50.Click
        Dim aForm As EditorForm
        aForm = New EditorForm
        aForm.Show()
    End Sub

    Private Sub MenuItem51_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem51.Click
        Dim aForm As ExpressionForm
        aForm = New ExpressionForm
        aForm.Show()
    End Sub

    ''' <summary>
    ''' The handlers in this file are ordered by menu item number, not by class name. IterationForm
    ''' therefore sits between ExpressionForm and INamedStyleForm.
    ''' </summary>
    Private Sub MenuItem52_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem52.Click
        Dim aForm As IterationForm
        aForm = New IterationForm
        aForm.Show()
    End Sub

    ''' <summary>
    ''' INamedStyleForm is a different class from NamedStyleForm on MenuItem69. Each opens its own
    ''' sample.
    ''' </summary>
    Private Sub MenuItem53_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem53.Click
        Dim aForm As INamedStyleForm
        aForm = New INamedStyleForm
        aForm.Show()
    End Sub

    Private Sub MenuItem54_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem54.Click
        Dim aForm As INonEmptyForm
        aForm = New INonEmptyForm
        aForm.Show()
    End Sub

    ''' <summary>
    ''' A fault in InputMapForm's constructor ends this handler early, and the launcher has no error
    ''' handling around it.
    ''' </summary>
    Private Sub MenuItem55_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem55.Click
        Dim aForm As InputMapForm
        aForm = New InputMapForm
        aForm.Show()
    End Sub

    Private Sub MenuItem56_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem56.Click
        Dim aForm As RangeSupportForm
        aForm = New RangeSupportForm
        aForm.Show()
    End Sub

    Private Sub MenuItem57_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem57.Click
        Dim aForm As IRendererForm
        aForm = New IRendererForm
        aForm.Show()
    End Sub

    ''' <summary>
    ''' This begins the five ISheet forms on MenuItem58 to MenuItem62. They keep the Axis, Data,
    ''' Selection, Span, Style order used by the BaseSheet and DS runs.
    ''' </summary>
    Private Sub MenuItem58_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem58.Click
        Dim aForm As ISheetAxisModelForm
        aForm = New ISheetAxisModelForm
        aForm.Show()
    End Sub

    Private Sub MenuItem59_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem59.Click
        Dim aForm As ISheetDataModelForm
        aForm = New ISheetDataModelForm
        aForm.Show()
    End Sub

    Private Sub MenuItem60_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem60.Click
        Dim aForm As ISheetSelectionModelForm
        aForm = New ISheetSelectionModelForm
        aForm.Show()
    End Sub

    Private Sub MenuItem61_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem61.Click
        Dim aForm As ISheetSpanModelForm
        aForm = New ISheetSpanModelForm
        aForm.Show()
    End Sub

    Private Sub MenuItem62_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem62.Click
        Dim aForm As ISheetStyleModelForm
        aForm = New ISheetStyleModelForm
        aForm.Show()
    End Sub

    Private Sub MenuItem63_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem63.Click
        Dim aForm As ISubEditorForm
        aForm = New ISubEditorForm
        aForm.Show()
    End Sub
#End Region
#Region "J - R"
    ''' <summary>
    ''' MenuItem65 is the J - R submenu header and has no handler. No MenuItem64 field exists, so
    ''' numbering jumps from 63 to 65.
    ''' </summary>
    Private Sub MenuItem66_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem66.Click
        Dim aForm As LeadingZeroForm
        aForm = New LeadingZeroForm
        aForm.Show()
    End Sub

    Private Sub MenuItem67_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem67.Click
        Dim aForm As MaskCellForm
        aForm = New MaskCellForm
        aForm.Show()
    End Sub

    ''' <summary>
    ''' MultiOptForm is shown modelessly like every other sample, so the user can open several
    ''' samples side by side.
    ''' </summary>
    Private Sub MenuItem68_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem68.Click
        Dim aForm As MultiOptForm
        aForm = New MultiOptForm
        aForm.Show()
    End Sub

    Private Sub MenuItem69_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem69.Click
        Dim aForm As NamedStyleForm
        aForm = New NamedStyleForm
        aForm.Show()
    End Sub

    ''' <summary>
    ''' The menu text for this entry is NamedStyleCollection.
    ''' </summary>
    Private Sub MenuItem70_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem70.Click
        Dim aForm As NSCForm
        aForm = New NSCForm
        aForm.Show()
    End Sub

    ''' <summary>
    ''' NegFormatForm is a separate class from CurrencyNegForm on MenuItem20.
    ''' </summary>
    Private Sub MenuItem71_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem71.Click
        Dim aForm As NegFormatForm
        aForm = New NegFormatForm
        aForm.Show()

    End Sub

    Private Sub MenuItem72_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem72.Click
        Dim aForm As NumberForm
        aForm = New NumberForm
        aForm.Show()
    End Sub

    ''' <summary>
    ''' MenuItem73 and MenuItem74 carry the texts OperationMode and OwnerPrint.
    ''' </summary>
    Private Sub MenuItem73_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem73.Click
        Dim aForm As OMForm
        aForm = New OMForm
        aForm.Show()
    End Sub

    Private Sub MenuItem74_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem74.Click
        Dim aForm As OPForm
        aForm = New OPForm
        aForm.Show()
    End Sub

    ''' <summary>
    ''' PercentForm and PercentFormatForm on MenuItem76 are distinct classes. The one-word
    ''' difference selects a different sample.
    ''' </summary>
    Private Sub MenuItem75_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem75.Click
        Dim aForm As PercentForm
        aForm = New PercentForm
        aForm.Show()
    End Sub

    Private Sub MenuItem76_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem76.Click
        Dim aForm As PercentFormatForm
        aForm = New PercentFormatForm
        aForm.Show()
    End Sub

    ''' <summary>
    ''' ProcessTabForm is opened with no owner, so it is not closed or minimized along with the
    ''' launcher window.
    ''' </summary>
    Private Sub MenuItem77_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem77.Click
        Dim aForm As ProcessTabForm
        aForm = New ProcessTabForm
        aForm.Show()

    End Sub

    Private Sub MenuItem78_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem78.Click
        Dim aForm As ProgressCellForm
        aForm = New ProgressCellForm
        aForm.Show()
    End Sub

    ''' <summary>
    ''' The menu text for this entry is ResetNamedStyleProperty.
    ''' </summary>
    Private Sub MenuItem79_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem79.Click
        Dim aForm As RNSPForm
        aForm = New RNSPForm
        aForm.Show()
    End Sub

    ''' <summary>
    ''' RowForm, RowHeaderForm and RowsForm on MenuItem80 to MenuItem82 mirror the three Column
    ''' forms on MenuItem15 to MenuItem17. Each is its own class.
    ''' </summary>
    Private Sub MenuItem80_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem80.Click
        Dim aForm As RowForm
        aForm = New RowForm
        aForm.Show()
    End Sub

    Private Sub MenuItem81_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem81.Click
        Dim aForm As RowHeaderForm
        aForm = New RowHeaderForm
        aForm.Show()
    End Sub

    Private Sub MenuItem82_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem82.Click
        Dim aForm As RowsForm
        aForm = New RowsForm
        aForm.Show()
    End Sub
#End Region
#Region "S - Z"
    ''' <summary>
    ''' MenuItem83 is the S - Z submenu header and has no handler.
    ''' </summary>
    Private Sub MenuItem84_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem84.Click
        Dim aForm As ScrollBarPolicyForm
        aForm = New ScrollBarPolicyForm
        aForm.Show()

    End Sub

    ''' <summary>
    ''' The menu text for this entry is ScrollBarTrackPolicy.
    ''' </summary>
    Private Sub MenuItem85_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem85.Click
        Dim aForm As SBTPForm
        aForm = New SBTPForm
        aForm.Show()

    End Sub

    ''' <summary>
    ''' The blank line before End Sub in some handlers is whitespace only and changes nothing.
    ''' </summary>
    Private Sub MenuItem86_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem86.Click
        Dim aForm As ScrollTipForm
        aForm = New ScrollTipForm
        aForm.Show()

    End Sub

    Private Sub MenuItem87_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem87.Click
        Dim aForm As SelBlockOptsForm
        aForm = New SelBlockOptsForm
        aForm.Show()
    End Sub

    ''' <summary>
    ''' SelectionStylesForm and SelBlockOptsForm on MenuItem87 are separate samples with separate
    ''' instances.
    ''' </summary>
    Private Sub MenuItem88_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem88.Click
        Dim aForm As SelectionStylesForm
        aForm = New SelectionStylesForm
        aForm.Show()
    End Sub

    Private Sub MenuItem89_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem89.Click
        Dim aForm As SetActionKeyForm
        aForm = New SetActionKeyForm
        aForm.Show()
    End Sub

    ''' <summary>
    ''' SheetAxisPropertyForm here and SheetStylePropertyForm on MenuItem92 are separate classes.
    ''' </summary>
    Private Sub MenuItem90_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem90.Click
        Dim aForm As SheetAxisPropertyForm
        aForm = New SheetAxisPropertyForm
        aForm.Show()
    End Sub

    Private Sub MenuItem91_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem91.Click
        Dim aForm As SheetSkinForm
        aForm = New SheetSkinForm
        aForm.Show()
    End Sub

    Private Sub MenuItem92_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem92.Click
        Dim aForm As SheetStylePropertyForm
        aForm = New SheetStylePropertyForm
        aForm.Show()
    End Sub

    ''' <summary>
    ''' SheetViewForm, SVCForm on MenuItem94 and SpreadViewForm on MenuItem97 are three distinct
    ''' classes, despite the similar names.
    ''' </summary>
    Private Sub MenuItem93_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem93.Click
        Dim aForm As SheetViewForm
        aForm = New SheetViewForm
        aForm.Show()
    End Sub

    ''' <summary>
    ''' The menu text for this entry is SheetViewCollection.
    ''' </summary>
    Private Sub MenuItem94_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem94.Click
        Dim aForm As SVCForm
        aForm = New SVCForm
        aForm.Show()
    End Sub

    Private Sub MenuItem95_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem95.Click
        Dim aForm As SliderCellForm
        aForm = New SliderCellForm
        aForm.Show()

    End Sub

    ''' <summary>
    ''' The menu text for this entry is SplitBoxAlignmentPolicy.
    ''' </summary>
    Private Sub MenuItem96_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem96.Click
        Dim aForm As SBAPForm
        aForm = New SBAPForm
        aForm.Show()
    End Sub

    Private Sub MenuItem97_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem97.Click
        Dim aForm As SpreadViewForm
        aForm = New SpreadViewForm
        aForm.Show()
    End Sub

    ''' <summary>
    ''' Opening TabStripPolicyForm does not change the launcher. Every handler here only creates and
    ''' shows a form.
    ''' </summary>
    Private Sub MenuItem98_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem98.Click
        Dim aForm As TabStripPolicyForm
        aForm = New TabStripPolicyForm
        aForm.Show()
    End Sub

    Private Sub MenuItem99_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem99.Click
        Dim aForm As TextCellForm
        aForm = New TextCellForm
        aForm.Show()
    End Sub

    ''' <summary>
    ''' MenuItem100 is the highest-numbered entry bound in this class. A new sample needs its own
    ''' WithEvents menu field in the designer and its own handler here.
    ''' </summary>
    Private Sub MenuItem100_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem100.Click
        Dim aForm As TextSelectionForm
        aForm = New TextSelectionForm
        aForm.Show()

    End Sub

#End Region
#End Region
    ''' <summary>
    ''' Load fires once, after the constructor's InitializeComponent and before the form is first
    ''' displayed. Startup code placed here can rely on the menu fields being assigned.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
