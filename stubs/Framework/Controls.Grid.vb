' Stand-in for the maker's framework: the grid control (editing switch, cell moves, row removal,
' CSV output and the import of a delimited text file) and its account-class column.
Imports System.Globalization

Namespace TELTANORSystem.GUI.Controls

    Public Class TELTANORAccountClassColumn
        Inherits DataGridViewTextBoxColumn
    End Class

    Public Class TELTANORGridNET
        Inherits DataGridView

        Public Enum ColumnImportType
            IMPORT_TYPE_STRING
            IMPORT_TYPE_ACCTCLASS
            IMPORT_TYPE_CURRENCY
            IMPORT_TYPE_VALIDACCTCHECKBOX
            IMPORT_TYPE_BOUND_INDEX
        End Enum

        Public Enum GridColumnType
            NotSpecified
            Any
            CheckBoxColumn
            DisplayGrid
            Normal
            StandardColumns
        End Enum

        ''' <summary>When set, it picks the file for OutputGrid and ImportUserData instead of a dialog:
        ''' (title, save?) gives the path, or Nothing/"" to cancel.</summary>
        Public Shared Property ChooseFile As Func(Of String, Boolean, String)

        Private _autoSizeColumnsMode As DataGridViewAutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None

        ''' <summary>Held back until the grid's handle exists: Mono's grid fails to size columns added to a grid that already sizes them.</summary>
        Public Shadows Property AutoSizeColumnsMode As DataGridViewAutoSizeColumnsMode
            Get
                Return _autoSizeColumnsMode
            End Get
            Set(ByVal value As DataGridViewAutoSizeColumnsMode)
                _autoSizeColumnsMode = value
                If IsHandleCreated Then MyBase.AutoSizeColumnsMode = value
            End Set
        End Property

        ' Mono leaves the inherited row style without a font; the grid's own font is what it inherits.
        Protected Overrides Sub OnRowPostPaint(ByVal e As DataGridViewRowPostPaintEventArgs)
            If e.InheritedRowStyle.Font Is Nothing Then e.InheritedRowStyle.Font = If(DefaultCellStyle.Font, Font)
            MyBase.OnRowPostPaint(e)
        End Sub

        ' Mono's grid places its scroll bars on layout only while they show, so a grid resized
        ' while its tab page was hidden places them again when it shows.
        Protected Overrides Sub OnVisibleChanged(ByVal e As EventArgs)
            MyBase.OnVisibleChanged(e)
            If Visible Then PerformLayout()
        End Sub

        Private _addingNew As Boolean

        ' Entering the row for new records adds the new item to the bound list before CellEnter, as
        ' .NET does (Mono adds it only on the first edit), so the binding source's Current is it;
        ' as in .NET, no further row for new records shows while CellEnter runs.
        Protected Overrides Sub OnCellEnter(ByVal e As DataGridViewCellEventArgs)
            If _addingNew Then Return
            Dim bs = TryCast(DataSource, BindingSource)
            If bs IsNot Nothing AndAlso e.RowIndex = bs.Count AndAlso e.RowIndex < Rows.Count AndAlso Rows(e.RowIndex).IsNewRow AndAlso bs.AllowNew AndAlso Not [ReadOnly] Then
                _addingNew = True
                bs.AddNew()
                AllowUserToAddRows = False
                CurrentCell = Rows(e.RowIndex).Cells(e.ColumnIndex)
                MyBase.OnCellEnter(New DataGridViewCellEventArgs(e.ColumnIndex, e.RowIndex))
                _addingNew = False
                AllowUserToAddRows = True
                Return
            End If
            MyBase.OnCellEnter(e)
        End Sub

        ' .NET validates the text typed into a cell before converting it, and stores an emptied
        ' number or date cell as the column's null value. Mono converts first (an empty or
        ' non-numeric text is a data error and the cell cannot be left) and validates the
        ' converted value after; here the typed text is validated first, and only once.
        Private _validated As Boolean

        Private Function ValidateTypedText() As Boolean
            EndUntypedEdit()
            If Not IsCurrentCellInEditMode Then Return True
            Dim cell = CurrentCell
            Dim args = CType(Activator.CreateInstance(GetType(DataGridViewCellValidatingEventArgs), Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public, Nothing, New Object() {cell.ColumnIndex, cell.RowIndex, cell.EditedFormattedValue}, Nothing), DataGridViewCellValidatingEventArgs)
            MyBase.OnCellValidating(args)
            If args.Cancel Then Return False
            _validated = True
            Dim view = TryCast(cell.OwningRow.DataBoundItem, DataRowView)
            Dim name = cell.OwningColumn.DataPropertyName
            If "".Equals(cell.EditedFormattedValue) AndAlso view IsNot Nothing AndAlso view.Row.Table.Columns.Contains(name) AndAlso view.Row.Table.Columns(name).DataType.IsValueType Then
                CancelEdit()
                cell.Value = cell.InheritedStyle.DataSourceNullValue
            End If
            Return True
        End Function

        Protected Overrides Sub OnCellValidating(ByVal e As DataGridViewCellValidatingEventArgs)
            If _validated Then
                _validated = False
                Return
            End If
            MyBase.OnCellValidating(e)
        End Sub

        Protected Overrides Function SetCurrentCellAddressCore(ByVal columnIndex As Integer, ByVal rowIndex As Integer, ByVal setAnchorCellAddress As Boolean, ByVal validateCurrentCell As Boolean, ByVal throughMouseClick As Boolean) As Boolean
            If _addingNew OrElse (columnIndex = CurrentCellAddress.X AndAlso rowIndex = CurrentCellAddress.Y) Then Return MyBase.SetCurrentCellAddressCore(columnIndex, rowIndex, setAnchorCellAddress, validateCurrentCell, throughMouseClick)
            If Not ValidateTypedText() Then Return False
            Try
                Return MyBase.SetCurrentCellAddressCore(columnIndex, rowIndex, setAnchorCellAddress, validateCurrentCell, throughMouseClick)
            Finally
                _validated = False
            End Try
        End Function

        Public Shadows Function EndEdit() As Boolean
            If Not ValidateTypedText() Then Return False
            Try
                Return MyBase.EndEdit()
            Finally
                _validated = False
            End Try
        End Function

        ' As .NET's grid does, an error in painting (a CellFormatting handler, say) ends this paint
        ' quietly; Mono's grid would let it end the program.
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Try
                MyBase.OnPaint(e)
            Catch ex As Exception When Not TypeOf ex Is OutOfMemoryException
            End Try
        End Sub

        Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
            MyBase.OnHandleCreated(e)
            MyBase.AutoSizeColumnsMode = _autoSizeColumnsMode
        End Sub

        Public Property AllowAddNew As Boolean
        Public Property AutoTabInReadOnlyCell As Boolean
        Public Property ChangeCellOnRightClick As Boolean
        Public Property ColumnType As GridColumnType
        ''' <summary>Folder OutputGrid starts in; the folder of the last file written.</summary>
        Public Property FileSaveLocation As String
        Public Property GlobalGLDSYSDistrict As Object
        Public Property GridBold As Boolean
        Public Property GridFont As Font
        Public Property GrowingCombo As Boolean
        Public Property HeaderBold As Boolean
        Public Property HeaderFont As Font
        Public Property ImportAllowFixedLengthFile As Boolean
        Public Property ImportFixedLengthFileFilter As String
        Public Property ImportFixedLengthFileFilterCol As Integer
        Public Property ImportProcessEveryAcctLine As Boolean
        Public Property ImportReturnFixedLengthFileRow As Boolean
        Public Property InterceptTabs As Boolean
        Public Property JustCalculateNoOfPages As Boolean
        Public Property Persistence As Boolean
        Public Property PresetNewAccountClassColumnWithWildCards As Boolean
        Public Property ProcessBackTabKeyPressed As Boolean
        Public Property RowHeight As Integer
        Public Property SmartCombo As Boolean
        Public Property WordWrap As Boolean

        Private _readOnlyColumns As New List(Of String)

        ''' <summary>False makes the grid read-only; True makes it editable again, keeping the columns
        ''' that were read-only on their own.</summary>
        Public Property Editable As Boolean
            Get
                Return Not [ReadOnly]
            End Get
            Set(ByVal value As Boolean)
                If Not value AndAlso Not [ReadOnly] Then
                    _readOnlyColumns = Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.ReadOnly).Select(Function(c) c.Name).ToList
                End If
                [ReadOnly] = Not value
                If value Then
                    For Each colName As String In _readOnlyColumns
                        If Columns.Contains(colName) Then Columns(colName).ReadOnly = True
                    Next
                End If
            End Set
        End Property

        ''' <summary>Row of the current cell, -1 when there is none.</summary>
        Public ReadOnly Property RowIndex As Integer
            Get
                Return If(CurrentCell Is Nothing, -1, CurrentCell.RowIndex)
            End Get
        End Property

        ''' <summary>Column of the current cell, -1 when there is none.</summary>
        Public ReadOnly Property ColIndex As Integer
            Get
                Return If(CurrentCell Is Nothing, -1, CurrentCell.ColumnIndex)
            End Get
        End Property

        ''' <summary>Makes cell (row, col) current, or the next visible cell of that row.</summary>
        Public Sub GotoCell(ByVal row As Integer, ByVal col As Integer)
            If row < 0 OrElse row >= Rows.Count OrElse col < 0 OrElse col >= Columns.Count Then Return
            Dim cell = Rows(row).Cells.Cast(Of DataGridViewCell).Skip(col).FirstOrDefault(Function(c) c.Visible)
            If cell IsNot Nothing Then CurrentCell = cell
        End Sub

        ''' <summary>Removes a row; a bound row is deleted from its DataTable. The new-row placeholder stays.</summary>
        Public Sub RemoveRow(ByVal row As DataGridViewRow)
            If row Is Nothing OrElse row.IsNewRow Then Return
            Dim view = TryCast(row.DataBoundItem, DataRowView)
            If view IsNot Nothing Then
                view.Row.Delete()
            Else
                Rows.Remove(row)
            End If
        End Sub

        Public Sub RemoveRow(ByVal rowIndex As Integer)
            If rowIndex >= 0 AndAlso rowIndex < Rows.Count Then RemoveRow(Rows(rowIndex))
        End Sub

        Private _boundSource As BindingSource

        ''' <summary>As on .NET, a row added to a bound binding source (AddNew) becomes its current
        ''' item and shows once: Mono leaves the position where it was and shows a second row when the
        ''' new row is committed.</summary>
        Protected Overrides Sub OnDataSourceChanged(ByVal e As EventArgs)
            If _boundSource IsNot Nothing Then
                RemoveHandler _boundSource.ListChanged, AddressOf BoundItemAdded
                RemoveHandler _boundSource.CurrencyManager.MetaDataChanged, AddressOf BoundListReplaced
            End If
            _boundSource = TryCast(DataSource, BindingSource)
            If _boundSource IsNot Nothing Then
                AddHandler _boundSource.ListChanged, AddressOf BoundItemAdded
                AddHandler _boundSource.CurrencyManager.MetaDataChanged, AddressOf BoundListReplaced
            End If
            MyBase.OnDataSourceChanged(e)
        End Sub

        ' A binding source given a new list tells of its new columns first, and Mono's grid rebuilds
        ' its rows then, at the position kept from the old list; past the new list's end, the move
        ' of the current cell ends the program. As on .NET, the position moves into the new list first.
        Private Sub BoundListReplaced(ByVal sender As Object, ByVal e As EventArgs)
            Dim manager = _boundSource.CurrencyManager
            If manager.Position >= manager.Count Then manager.Refresh()
        End Sub

        Private Sub BoundItemAdded(ByVal sender As Object, ByVal e As System.ComponentModel.ListChangedEventArgs)
            If _addingNew OrElse e.ListChangedType <> System.ComponentModel.ListChangedType.ItemAdded OrElse e.NewIndex >= _boundSource.Count Then Return
            Dim item = TryCast(_boundSource(e.NewIndex), DataRowView)
            If item Is Nothing Then Return
            If item.IsNew Then
                _boundSource.Position = e.NewIndex
            ElseIf Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow) > _boundSource.Count Then
                _boundSource.ResetBindings(False)
            End If
        End Sub

        ' Mono's grid cannot parse an emptied number cell, so it keeps the cell in edit mode and
        ' the user cannot leave it. Before a click or a move key the empty entry is stored as the
        ' data source's null, as the grid does elsewhere.
        Private Sub StoreEmptyEdit()
            If Not IsCurrentCellInEditMode OrElse EditUntyped() OrElse Not "".Equals(CurrentCell.EditedFormattedValue) Then Return
            CurrentCell.Value = CurrentCell.InheritedStyle.DataSourceNullValue
            CancelEdit()
        End Sub

        ' As on .NET, a cell put into edit mode and left as it was stores nothing: Mono's commit
        ' stores its value back all the same, and a row given even its own value counts as changed.
        ' Its edit ends before the commit instead, and the grid keeps the focus the edit box had.
        ' (Mono's edit boxes never mark the cell dirty, so the shown text tells whether it changed.)
        Private Function EditUntyped() As Boolean
            Return IsCurrentCellInEditMode AndAlso EditingControl IsNot Nothing AndAlso Equals(CurrentCell.EditedFormattedValue, CurrentCell.FormattedValue)
        End Function

        Private Sub EndUntypedEdit()
            If Not EditUntyped() Then Return
            Dim hadFocus = EditingControl.ContainsFocus
            CancelEdit()
            If hadFocus Then Focus()
        End Sub

        Protected Overrides Sub OnLeave(ByVal e As EventArgs)
            If EditUntyped() Then CancelEdit()
            MyBase.OnLeave(e)
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            EndUntypedEdit()
            StoreEmptyEdit()
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
            Select Case keyData And Keys.KeyCode
                Case Keys.Tab, Keys.Enter, Keys.Up, Keys.Down, Keys.PageUp, Keys.PageDown : StoreEmptyEdit()
            End Select
            Return MyBase.ProcessCmdKey(msg, keyData)
        End Function

        ' .NET stores the typed value before CellValidated; Mono's CommitEdit raises CellValidated
        ' first and stores the value after, so the handlers would read the old value.
        Protected Overrides Sub OnCellValidated(ByVal e As DataGridViewCellEventArgs)
            If IsCurrentCellInEditMode AndAlso e.RowIndex = CurrentCellAddress.Y AndAlso e.ColumnIndex = CurrentCellAddress.X Then
                CurrentCell.Value = CurrentCell.ParseFormattedValue(CurrentCell.EditedFormattedValue, CurrentCell.InheritedStyle, Nothing, Nothing)
            End If
            MyBase.OnCellValidated(e)
        End Sub

        ' Mono's grid never raises CellContentDoubleClick; a double-click on a cell raises it, as on .NET.
        Protected Overrides Sub OnCellMouseDoubleClick(ByVal e As DataGridViewCellMouseEventArgs)
            MyBase.OnCellMouseDoubleClick(e)
            If e.Button = MouseButtons.Left AndAlso e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then OnCellContentDoubleClick(New DataGridViewCellEventArgs(e.ColumnIndex, e.RowIndex))
        End Sub

        ''' <summary>Writes the visible columns and rows, as shown, to a CSV file the user picks.</summary>
        Public Sub OutputGrid()
            Dim fileName = PickFile("Save grid as", True, FileSaveLocation)
            If String.IsNullOrEmpty(fileName) Then Return
            Dim cols = Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).OrderBy(Function(c) c.DisplayIndex).ToList
            Dim lines As New List(Of String) From {String.Join(",", cols.Select(Function(c) CsvField(c.HeaderText)))}
            For Each r As DataGridViewRow In Rows
                If r.IsNewRow OrElse Not r.Visible Then Continue For
                lines.Add(String.Join(",", cols.Select(Function(c) CsvField(r.Cells(c.Index).FormattedValue))))
            Next
            File.WriteAllLines(fileName, lines)
            FileSaveLocation = Path.GetDirectoryName(Path.GetFullPath(fileName))
            MsgBox("The grid was saved to " & fileName, MsgBoxStyle.Information, "Output grid")
        End Sub

        Private Shared Function CsvField(ByVal value As Object) As String
            Dim s = Convert.ToString(value)
            If s.IndexOfAny({","c, """"c, ControlChars.Cr, ControlChars.Lf}) < 0 Then Return s
            Return """" & s.Replace("""", """""") & """"
        End Function

        Private Shared Function PickFile(ByVal title As String, ByVal save As Boolean, ByVal folder As String) As String
            If ChooseFile IsNot Nothing Then Return ChooseFile(title, save)
            Using dlg As FileDialog = If(save, CType(New SaveFileDialog With {.Filter = "CSV files (*.csv)|*.csv|All files (*.*)|*.*"}, FileDialog),
                                         New OpenFileDialog With {.Filter = "Text files (*.csv;*.txt)|*.csv;*.txt|All files (*.*)|*.*"})
                dlg.Title = title
                If Not String.IsNullOrEmpty(folder) AndAlso Directory.Exists(folder) Then dlg.InitialDirectory = folder
                Return If(dlg.ShowDialog() = DialogResult.OK, dlg.FileName, Nothing)
            End Using
        End Function

#Region "Import"

        ''' <summary>The rules for one import column, set through the ImportColumn* properties.</summary>
        Private NotInheritable Class ImportColumnDef
            Public Header As String = ""
            Public DataName As String = ""
            Public Type As ColumnImportType = ColumnImportType.IMPORT_TYPE_STRING
            Public StripAcct, Required, Invisible, NoDuplicates As Boolean
            Public MinLen, MaxLen As Integer
            Public Format As String = ""
            Public DefaultValue As String = ""
            Public MinVal As Double = Double.NegativeInfinity
            Public MaxVal As Double = Double.PositiveInfinity
        End Class

        Private _defs As ImportColumnDef() = {}
        Private _importSet As DataSet
        Private _importFileLocation As String

        Public Property ImportMaximumRows As Integer
        Public Property ImportBypassRowsWithDuplicateData As Boolean
        ''' <summary>Folder the import dialog starts in; the folder of the last file imported ("" before any).</summary>
        Public Property ImportFileLocation As String
            Get
                Return If(_importFileLocation, "")
            End Get
            Set(ByVal value As String)
                _importFileLocation = value
            End Set
        End Property

        ''' <summary>Kept for the program's settings; each import builds a new table.</summary>
        Public Property ImportAppendData As Boolean
        ''' <summary>True skips the file's first line (its header).</summary>
        Public Property ImportRemoveHeader As Boolean

        ''' <summary>Number of import columns; setting it starts a fresh set of column rules.</summary>
        Public Property ImportColumns As Short
            Get
                Return CShort(_defs.Length)
            End Get
            Set(ByVal value As Short)
                _defs = Enumerable.Range(0, Math.Max(0, CInt(value))).Select(Function(i) New ImportColumnDef).ToArray
            End Set
        End Property

        Public WriteOnly Property ImportColumnHeader(ByVal i As Integer) As String
            Set(ByVal value As String)
                _defs(i).Header = If(value, "")
            End Set
        End Property

        Public WriteOnly Property ImportColumnDataName(ByVal i As Integer) As String
            Set(ByVal value As String)
                _defs(i).DataName = value
            End Set
        End Property

        Public WriteOnly Property ImportColumnType(ByVal i As Integer) As ColumnImportType
            Set(ByVal value As ColumnImportType)
                _defs(i).Type = value
            End Set
        End Property

        ''' <summary>True removes every character but letters, digits and '?'.</summary>
        Public WriteOnly Property ImportColumnStripAcct(ByVal i As Integer) As Boolean
            Set(ByVal value As Boolean)
                _defs(i).StripAcct = value
            End Set
        End Property

        Public WriteOnly Property ImportColumnRequired(ByVal i As Integer) As Boolean
            Set(ByVal value As Boolean)
                _defs(i).Required = value
            End Set
        End Property

        Public WriteOnly Property ImportColumnMinLen(ByVal i As Integer) As Integer
            Set(ByVal value As Integer)
                _defs(i).MinLen = value
            End Set
        End Property

        Public WriteOnly Property ImportColumnMaxLen(ByVal i As Integer) As Integer
            Set(ByVal value As Integer)
                _defs(i).MaxLen = value
            End Set
        End Property

        ''' <summary>Numeric format; an amount is rounded to its number of decimals.</summary>
        Public WriteOnly Property ImportColumnFormat(ByVal i As Integer) As String
            Set(ByVal value As String)
                _defs(i).Format = If(value, "")
            End Set
        End Property

        ''' <summary>True: the column is not in the file; it takes its default value.</summary>
        Public WriteOnly Property ImportColumnInvisible(ByVal i As Integer) As Boolean
            Set(ByVal value As Boolean)
                _defs(i).Invisible = value
            End Set
        End Property

        ''' <summary>Value for an invisible column, or for a file value left empty.</summary>
        Public WriteOnly Property ImportColumnDefaultValue(ByVal i As Integer) As String
            Set(ByVal value As String)
                _defs(i).DefaultValue = If(value, "")
            End Set
        End Property

        Public WriteOnly Property ImportColumnNoDuplicates(ByVal i As Integer) As Boolean
            Set(ByVal value As Boolean)
                _defs(i).NoDuplicates = value
            End Set
        End Property

        Public WriteOnly Property ImportColumnMinVal(ByVal i As Integer) As Double
            Set(ByVal value As Double)
                _defs(i).MinVal = value
            End Set
        End Property

        Public WriteOnly Property ImportColumnMaxVal(ByVal i As Integer) As Double
            Set(ByVal value As Double)
                _defs(i).MaxVal = value
            End Set
        End Property

        ''' <summary>The last import's dataset; it holds the table "ImportTable".</summary>
        Public ReadOnly Property ImportDataset As DataSet
            Get
                Return _importSet
            End Get
        End Property

        Public ReadOnly Property ImportDataTable As DataTable
            Get
                Return If(_importSet Is Nothing, Nothing, _importSet.Tables("ImportTable"))
            End Get
        End Property

        Public Function ImportGetCellData(ByVal row As Integer, ByVal dataName As String) As Object
            Return ImportDataTable.Rows(row)(dataName)
        End Function

        ''' <summary>
        ''' Asks for a comma- or tab-delimited text file and reads it into ImportDataTable, one column
        ''' per import column: the file's fields fill the visible columns in order. Rows that break a
        ''' column rule are left out and listed to the user; with ImportBypassRowsWithDuplicateData a
        ''' row repeating a no-duplicates value is left out and counted. The rows stay new (unsaved
        ''' changes). True when rows were imported.
        ''' </summary>
        Public Function ImportUserData() As Boolean
            If _defs.Length = 0 Then Return False
            Dim fileName = PickFile("Import data", False, ImportFileLocation)
            If String.IsNullOrEmpty(fileName) Then Return False
            ImportFileLocation = Path.GetDirectoryName(Path.GetFullPath(fileName))

            ' Data lines with their 1-based line numbers; blank lines are skipped.
            Dim lines = File.ReadAllLines(fileName).Select(Function(l, n) New KeyValuePair(Of Integer, String)(n + 1, l)).
                Where(Function(p) p.Value.Trim.Length > 0).ToList
            If ImportRemoveHeader AndAlso lines.Count > 0 Then lines.RemoveAt(0)
            If lines.Count = 0 Then
                MsgBox("The file holds no data rows.", MsgBoxStyle.Exclamation, "Import data")
                Return False
            End If
            If ImportMaximumRows > 0 AndAlso lines.Count > ImportMaximumRows Then
                MsgBox("The file holds " & lines.Count & " rows; at most " & ImportMaximumRows & " can be imported.", MsgBoxStyle.Exclamation, "Import data")
                Return False
            End If
            Dim delimiter As Char = If(lines(0).Value.Contains(ControlChars.Tab), ControlChars.Tab, ","c)

            Dim table As New DataTable("ImportTable")
            For Each d In _defs
                table.Columns.Add(d.DataName, ColumnDataType(d.Type)).Caption = d.Header
            Next
            Dim seen = _defs.Select(Function(d) New HashSet(Of String)).ToArray
            Dim errors As New List(Of String)
            Dim bypassed = 0

            For Each line In lines
                Dim fields = SplitFields(line.Value, delimiter)
                Dim texts(_defs.Length - 1) As String
                Dim values(_defs.Length - 1) As Object
                Dim problem As String = Nothing
                Dim fieldIndex = 0
                For c = 0 To _defs.Length - 1
                    Dim d = _defs(c)
                    Dim s = ""
                    If Not d.Invisible Then
                        If fieldIndex < fields.Count Then s = fields(fieldIndex).Trim
                        fieldIndex += 1
                    End If
                    If s.Length = 0 Then s = d.DefaultValue
                    If d.StripAcct Then s = New String(s.Where(Function(ch) Char.IsLetterOrDigit(ch) OrElse ch = "?"c).ToArray)
                    texts(c) = s
                    problem = ImportValue(d, s, table.Rows.Count, values(c))
                    If problem IsNot Nothing Then Exit For
                Next
                If problem Is Nothing Then
                    Dim dup = Enumerable.Range(0, _defs.Length).Where(Function(c) _defs(c).NoDuplicates AndAlso texts(c).Length > 0 AndAlso seen(c).Contains(texts(c))).DefaultIfEmpty(-1).First
                    If dup >= 0 AndAlso ImportBypassRowsWithDuplicateData Then
                        bypassed += 1
                        Continue For
                    End If
                    If dup >= 0 Then problem = _defs(dup).Header & " " & texts(dup) & " is a duplicate"
                End If
                If problem IsNot Nothing Then
                    errors.Add("Row " & line.Key & ": " & problem)
                    Continue For
                End If
                For c = 0 To _defs.Length - 1
                    If _defs(c).NoDuplicates Then seen(c).Add(texts(c))
                Next
                table.Rows.Add(values)
            Next

            If errors.Count > 0 OrElse bypassed > 0 Then
                Dim report As New System.Text.StringBuilder
                If errors.Count > 0 Then
                    report.AppendLine(errors.Count & " row(s) were not imported:")
                    For Each e In errors.Take(30)
                        report.AppendLine(e)
                    Next
                    If errors.Count > 30 Then report.AppendLine("... and " & (errors.Count - 30) & " more")
                End If
                If bypassed > 0 Then report.AppendLine(bypassed & " row(s) with duplicate data were bypassed.")
                MsgBox(report.ToString, MsgBoxStyle.Exclamation, "Import data")
            End If
            If table.Rows.Count = 0 Then Return False
            _importSet = New DataSet("Import")
            _importSet.Tables.Add(table)
            Return True
        End Function

        Private Shared Function ColumnDataType(ByVal type As ColumnImportType) As Type
            Select Case type
                Case ColumnImportType.IMPORT_TYPE_CURRENCY : Return GetType(Decimal)
                Case ColumnImportType.IMPORT_TYPE_VALIDACCTCHECKBOX : Return GetType(Boolean)
                Case ColumnImportType.IMPORT_TYPE_BOUND_INDEX : Return GetType(Integer)
                Case Else : Return GetType(String)
            End Select
        End Function

        ' Checks s against the column's rules and gives its typed value; returns the broken rule, or Nothing.
        Private Shared Function ImportValue(ByVal d As ImportColumnDef, ByVal s As String, ByVal rowIndex As Integer, ByRef value As Object) As String
            If d.Required AndAlso s.Length = 0 Then Return d.Header & " is required"
            If s.Length > 0 AndAlso s.Length < d.MinLen Then Return d.Header & " " & s & " is shorter than " & d.MinLen & " characters"
            If d.MaxLen > 0 AndAlso s.Length > d.MaxLen Then Return d.Header & " " & s & " is longer than " & d.MaxLen & " characters"
            Select Case d.Type
                Case ColumnImportType.IMPORT_TYPE_CURRENCY
                    Dim n As Decimal = 0
                    If s.Length > 0 AndAlso Not Decimal.TryParse(s, NumberStyles.Currency, CultureInfo.CurrentCulture, n) Then Return d.Header & " " & s & " is not a number"
                    Dim dot = d.Format.LastIndexOf("."c)
                    If dot >= 0 Then n = Math.Round(n, d.Format.Substring(dot + 1).Count(Function(ch) ch = "0"c OrElse ch = "#"c), MidpointRounding.AwayFromZero)
                    If CDbl(n) < d.MinVal OrElse CDbl(n) > d.MaxVal Then Return d.Header & " " & s & " is out of range"
                    value = n
                Case ColumnImportType.IMPORT_TYPE_VALIDACCTCHECKBOX
                    Select Case s.ToUpperInvariant
                        Case "", "FALSE", "F", "N", "NO", "0" : value = False
                        Case "TRUE", "T", "Y", "YES", "X", "1" : value = True
                        Case Else : Return d.Header & " " & s & " is not True or False"
                    End Select
                Case ColumnImportType.IMPORT_TYPE_BOUND_INDEX
                    value = rowIndex
                Case Else
                    value = s
            End Select
            Return Nothing
        End Function

        ' Splits one line; a field in double quotes may hold the delimiter, and "" inside it is one quote.
        Private Shared Function SplitFields(ByVal line As String, ByVal delimiter As Char) As List(Of String)
            Dim fields As New List(Of String)
            Dim sb As New System.Text.StringBuilder
            Dim quoted = False
            Dim i = 0
            While i < line.Length
                Dim c = line(i)
                If quoted Then
                    If c <> """"c Then
                        sb.Append(c)
                    ElseIf i + 1 < line.Length AndAlso line(i + 1) = """"c Then
                        sb.Append(c)
                        i += 1
                    Else
                        quoted = False
                    End If
                ElseIf c = """"c AndAlso sb.ToString.Trim.Length = 0 Then
                    quoted = True
                    sb.Clear()
                ElseIf c = delimiter Then
                    fields.Add(sb.ToString)
                    sb.Clear()
                Else
                    sb.Append(c)
                End If
                i += 1
            End While
            fields.Add(sb.ToString)
            Return fields
        End Function

#End Region

    End Class

End Namespace
