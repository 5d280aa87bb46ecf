Imports System
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread
Imports System.Text
Imports System.Xml
Imports SpreadWinDemoVB.SpreadWinDemoVB.databinding
Namespace SpreadWinDemoVB
''' <summary>
''' XmlExport 的摘要说明。
''' </summary>
Public Class xmlExport
    Inherits System.Windows.Forms.Form

    Private Sub xmlExport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FpSpread1.DataSource = GetNWINDDataComplete("Select TOP 20 *  from Customers")
    End Sub
#Region "Buttons"
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim cr As CellRange = Nothing
        Dim fileName As String
        If sheet.Checked Then
            If formatted.Checked Then
                If CheckRootCollection() Then
                    fileName = ExportToFile("Save Formatted XML")
                    If fileName Is Nothing Then Exit Sub
                    ' Always exports the first sheet, whichever sheet is active.
                    fileXMLExport.ExportToXML(FpSpread1.Sheets(0), fileName, root.Text, collection.Text, fileXMLExport.Flags.Formatted)
                End If
            Else
                If CheckRootCollection() Then
                    fileName = ExportToFile("Save Unformatted XML")
                    If fileName Is Nothing Then Exit Sub
                    fileXMLExport.ExportToXML(FpSpread1.Sheets(0), fileName, root.Text, collection.Text, fileXMLExport.Flags.UnFormatted)
                End If
            End If
        Else
            If formatted.Checked Then
                ' And evaluates both checks, so the name check runs and can show its own message
                ' even when there is no selection. cr is set only when IsSelection returns True.
                If (IsSelection(cr) And CheckRootCollection()) Then
                    fileName = ExportToFile("Save Formatted Range XML")
                    If fileName Is Nothing Then Exit Sub
                    fileXMLExport.ExportRangeToXML(FpSpread1.Sheets(0), cr.Row, cr.Column, cr.RowCount, cr.ColumnCount, fileName, root.Text, collection.Text, fileXMLExport.Flags.Formatted)
                End If
            Else
                If (IsSelection(cr) And CheckRootCollection()) Then
                    fileName = ExportToFile("Save Unformatted Range XML")
                    If fileName Is Nothing Then Exit Sub
                    fileXMLExport.ExportRangeToXML(FpSpread1.Sheets(0), cr.Row, cr.Column, cr.RowCount, cr.ColumnCount, fileName, root.Text, collection.Text, fileXMLExport.Flags.UnFormatted)
                End If
            End If
        End If
    End Sub
#End Region
#Region "File Dialog"
    Private Function ExportToFile(ByVal title As String) As String
        Dim dlg As SaveFileDialog
        Dim fileName As String
        '设置文件名
        fileName = Application.StartupPath & "\test.xml"
        '创建文件对话框
        dlg = New SaveFileDialog
        dlg.DefaultExt = "xml"
        dlg.CheckFileExists = False
        dlg.InitialDirectory = Application.StartupPath
        dlg.Filter = "XML 文件 (*.xml)|*.xml|All files (*.*)|*.*"
        dlg.Title = title
        ' On Cancel Nothing is returned, so the caller skips the export.
        If dlg.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
            Return Nothing
        End If
        If dlg.FileName <> Nothing Then
            fileName = dlg.FileName
        End If
        Return fileName
    End Function
#End Region

#Region "Checks"
    Private Function IsSelection(ByRef cr As FarPoint.Win.Spread.Model.CellRange) As Boolean
        If FpSpread1.Sheets(0).Models.Selection.Count = 0 Then
            MsgBox("请先选择然后导出到 XML.")
            Return False
        End If
        ' Only the first selected range is exported; further ranges in a multiple selection are
        ' ignored.
        cr = FpSpread1.Sheets(0).Models.Selection(0)
        Return True
    End Function

    Private Function CheckRootCollection() As Boolean
        ' XML element names cannot contain spaces, so a space in either name stops the export
        ' before any file is chosen.
        If root.Text.IndexOf(" "c) = -1 AndAlso collection.Text.IndexOf(" "c) = -1 Then
            Return True
        Else
            MsgBox("The Root element and Collection element strings can not have any spaces")
            Return False
        End If
    End Function

#End Region


End Class
#Region "Export XML class"
' *****************************************************
' * Utility functions for exporting XML files
' *****************************************************
Public Class fileXMLExport
    Public Enum Flags
        Formatted
        UnFormatted
    End Enum
    ''' <summary>
    ''' 导出Sheet 或 SheetView中的所有内容
    ''' </summary>
    ''' <param name="ss">sheetview</param>
    ''' <param name="xwriter">xml writer</param>
    ''' <param name="root">XML root element</param>
    ''' <param name="collection">XML collection element</param>
    ''' <param name="Flags">文件格式选择</param>
    Public Shared Sub ExportToXML(ByVal ss As FarPoint.Win.Spread.SheetView, _
                        ByVal xwriter As Xml.XmlTextWriter, _
                        ByVal root As String, ByVal collection As String, _
                        ByVal Flags As Flags)
        ' Starts at cell 0,0 and stops at the last non-empty row and column, so trailing empty
        ' rows and columns are left out.
        ExportRangeToXML(ss, 0, 0, ss.NonEmptyRowCount, ss.NonEmptyColumnCount, xwriter, root, collection, Flags)
    End Sub
    ''' <summary>
    ''' 导出Sheet 或 SheetView中的所有内容
    ''' </summary>
    ''' <param name="ss">sheetview</param>
    ''' <param name="file">要创建的 XML 文件的完整路径</param>
    ''' <param name="root">XML root element</param>
    ''' <param name="collection">XML collection element</param>
    ''' <param name="Flags">文件格式选择</param>
    Public Shared Sub ExportToXML(ByVal ss As FarPoint.Win.Spread.SheetView, _
                            ByVal file As String, ByVal root As String, _
                            ByVal collection As String, ByVal Flags As Flags)
        ' Starts at cell 0,0 and stops at the last non-empty row and column, so trailing empty
        ' rows and columns are left out.
        ExportRangeToXML(ss, 0, 0, ss.NonEmptyRowCount, ss.NonEmptyColumnCount, file, root, collection, Flags)
    End Sub
    ''' <summary>
    ''' 导出 sheet 或 sheetview 的选择区域
    ''' </summary>
    ''' <param name="ss">sheetview</param>
    ''' <param name="row">选择区域的开始行</param>
    ''' <param name="column">选择区域的开始列</param>
    ''' <param name="rowcount">行数</param>
    ''' <param name="columncount">列数</param>
    ''' <param name="xwriter">xml 文件</param>
    ''' <param name="root">根元素名称</param>
    ''' <param name="collection">保存XML数据集合的元素名称</param>
    ''' <param name="flags">文件格式选择</param>
    Public Shared Sub ExportRangeToXML(ByVal ss As FarPoint.Win.Spread.SheetView, _
            ByVal row As Integer, ByVal column As Integer, _
            ByVal rowcount As Integer, ByVal columncount As Integer, _
            ByVal xwriter As Xml.XmlTextWriter, ByVal root As String, _
            ByVal collection As String, ByVal flags As Flags)
        ' -1 means no auto-text header row is set; the last header row then supplies the labels,
        ' e.g. 2 header rows give index 1.
        Dim headerIndex As Integer = ss.ColumnHeaderAutoTextIndex
        If headerIndex = -1 Then
            headerIndex = ss.ColumnHeaderRowCount - 1
        End If
        ' Empty names fall back to defaults so the writer never gets an empty element name.
        If root = "" Then
            root = "Spread"
        End If
        If collection = "" Then
            collection = "Row"
        End If

        ' A row of -1 means all sheet rows, e.g. 0 to 19 for a 20-row sheet, and the passed
        ' rowcount is ignored. Columns work the same way.
        If row = -1 Then
            row = 0
            rowcount = ss.RowCount
        End If
        If column = -1 Then
            column = 0
            columncount = ss.ColumnCount
        End If

        Try
        xwriter.WriteStartDocument()
        xwriter.WriteStartElement(root)

        ' A rowcount of 0 writes only the empty root element.
        For r As Integer = row To row + rowcount - 1
            xwriter.WriteStartElement(collection)
            For c As Integer = column To column + columncount - 1
                ' Each cell becomes an element named after its column header label, so the labels
                ' must be valid XML names.
                xwriter.WriteStartElement(ss.GetColumnLabel(headerIndex, c))
                ' Formatted writes the text as shown in the cell; UnFormatted writes the stored
                ' value converted to a string.
                If flags = fileXMLExport.Flags.Formatted Then
                    xwriter.WriteString(ss.Cells(r, c).Text)
                Else
                    xwriter.WriteString(Convert.ToString(ss.Cells(r, c).Value))
                End If
                xwriter.WriteEndElement()
            Next c
            xwriter.WriteEndElement()
        Next

        xwriter.Flush()
        Finally
        ' This closes the writer even when the caller passed it in, so a writer can serve only one
        ' export and cannot be reused afterwards.
        xwriter.Close()
        End Try

    End Sub

    ''' <summary>
    ''' 文件导出到XML
    ''' </summary>
    ''' <param name="ss">sheetview</param>
    ''' <param name="row">选择区域的开始行</param>
    ''' <param name="column">选择区域的开始列</param>
    ''' <param name="rowcount">行数</param>
    ''' <param name="columncount">列数</param>
    ''' <param name="file">文件路径</param>
    ''' <param name="root">根元素名称</param>
    ''' <param name="collection">保存XML数据集合的元素名称</param>
    ''' <param name="flags">文件格式选择</param>
    Public Shared Sub ExportRangeToXML(ByVal ss As FarPoint.Win.Spread.SheetView, _
            ByVal row As Integer, ByVal column As Integer, _
            ByVal rowcount As Integer, ByVal columncount As Integer, _
            ByVal file As String, ByVal root As String, ByVal collection As String, _
            ByVal flags As Flags)

        ' Creates the file or overwrites it, in UTF-8 with 4-space indentation.
        Dim xwriter As New XmlTextWriter(file, System.Text.Encoding.UTF8)
        xwriter.Formatting = System.Xml.Formatting.Indented
        xwriter.Indentation = 4

        ExportRangeToXML(ss, row, column, rowcount, columncount, xwriter, root, collection, flags)
    End Sub

End Class
#End Region
End Namespace
