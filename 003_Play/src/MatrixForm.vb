' Shows the revisions held by a DataController as an editable grid, with one row per distinct
' non-zero sequence number and one column per parameter key, and writes the grid back out as an
' XML revisions file. The constructor stores the controller and runs LoadThis, which builds the
' DataTable, binds the grid, applies column order, visibility and header names, builds the View
' menu and registers the form as an observer. Three dictionaries are kept in step: key to display
' name, key to description, and display name back to key. Menu clicks use the last one to find a
' column from its item text. Adding or renaming a column updates all three dictionaries.
' NotifyChange highlights the row of the current sequence number, and saving takes each revision's
' values from its grid row when one exists.
Imports System.Xml
Imports System.Collections
Imports System.ComponentModel
Imports System.Collections.Generic
Imports System.IO

Public Class MatrixForm
    Inherits BorderlessSizeableForm
    Implements IObserver

    Dim dataController As DataController
    ''' <summary>
    ''' Maps a parameter key (the grid column name) to the display name shown as header text and as
    ''' menu item text.
    ''' </summary>
    Dim analysisParameterHeaderTable As IDictionary(Of String, String)
    ''' <summary>
    ''' Maps a parameter key to its description, which is shown as the column tooltip and written as
    ''' the header element text on save.
    ''' </summary>
    Dim analysisParameterDescriptionTable As IDictionary(Of String, String)
    ''' <summary>
    ''' Reverse of the header table, mapping display name to key. Menu items carry only the display
    ''' name, so display names must be unique; MakeParentTable enforces this when it fills the
    ''' table.
    ''' </summary>
    Dim analysisHeaderValueTable As IDictionary(Of String, String)
    ''' <summary>
    ''' Sequence number mapped to the absolute number of the first revision seen with it. It is used
    ''' to skip later revisions that share a sequence number, so each sequence number gets one row.
    ''' </summary>
    Dim leadingRevisions As IDictionary(Of Integer, Integer)
    ''' <summary>
    ''' The only table in dataSet, and the one the grid is bound to; columns and rows are added to
    ''' it directly.
    ''' </summary>
    Dim table As DataTable = New DataTable("ParentTable")
    Dim dataSet As Object = New DataSet()

    ''' <summary>
    ''' Grid index of the row last highlighted by NotifyChange, so its colour can be reset on the
    ''' next event; -1 means none.
    ''' </summary>
    Dim oldRowId As Integer = -1
    ''' <summary>
    ''' Filled by MakeParentTable with index mapped to key; readColumnPositions and createMenu use
    ''' local variables of the same name instead.
    ''' </summary>
    Dim sorted As SortedDictionary(Of Integer, String)
    ''' <summary>
    ''' Name of the hidden, read-only column that stores each row's sequence number, used to match
    ''' grid rows back to revisions.
    ''' </summary>
    Private Shared SequenceNumber As String = "~SequenceNumber~"

    ''' <summary>
    ''' The order matters: grid columns exist only after the table is bound, readColumnPositions
    ''' needs those columns, and createMenu groups items by the visibility that readColumnPositions
    ''' sets.
    ''' </summary>
    Private Sub LoadThis()
        analysisParameterHeaderTable = dataController.AnalysisParameterHeaderTable
        analysisParameterDescriptionTable = dataController.AnalysisParameterDescriptionTable
        analysisHeaderValueTable = New Dictionary(Of String, String)
        leadingRevisions = New Dictionary(Of Integer, Integer)
        MakeParentTable()
        DataGrid.DataSource = dataSet.Tables("ParentTable")
        readColumnPositions() 'reads column positions, laods component header names(long descriptions)
        createMenu() 'reads column visibility and loads both menu and matrix component.
        dataController.AddObserver(Me)

        If DataGrid.Rows.Count > 0 Then
            ' Uses the same highlight colour as NotifyChange, so the first row starts out marked.
            DataGrid.Rows(0).DefaultCellStyle.BackColor = Color.FromArgb(255, 217, 227, 237)

        End If
    End Sub

#Region ")  Set up  "

    ''' <summary>
    ''' Orders columns by the integer in the controller's IndexTable. Index 0 to 9 starts visible
    ''' and higher indexes start hidden. For example, a key with index 12 gets DisplayIndex 12 and
    ''' is hidden.
    ''' </summary>
    Private Sub readColumnPositions()
        '
        ' reads column positions
        ' sets column names
        Dim indexTable As IDictionary(Of String, String)
        indexTable = dataController.IndexTable
        Dim columnNumber As Integer = 0
        Dim sorted As SortedDictionary(Of Integer, String)
        sorted = New SortedDictionary(Of Integer, String)


        For Each key As String In indexTable.Keys
            ' CInt assumes every index string is numeric, and SortedDictionary.Add throws if two
            ' keys share an index.
            sorted.Add(CInt(indexTable(key)), key)

        Next key


        For Each key As String In sorted.Keys
            If key < 10 Then

                DataGrid.Columns(sorted(key)).Visible = True
            Else
                DataGrid.Columns(sorted(key)).Visible = False
            End If

            ' The display position is the index itself, so indexes are expected to run from 0
            ' upward without gaps.
            DataGrid.Columns(sorted(key)).DisplayIndex = key

            DataGrid.Columns(sorted(key)).HeaderText = analysisParameterHeaderTable(sorted(key))
            DataGrid.Columns(sorted(key)).ToolTipText = analysisParameterDescriptionTable(sorted(key))
        Next key
        ' The sequence column is for internal matching only and is always hidden, whatever its
        ' position.
        DataGrid.Columns(SequenceNumber).Visible = False
    End Sub

    ''' <summary>
    ''' Builds one column per parameter key in index order, then the sequence column, then one row
    ''' per revision with a sequence number that is new and not 0.
    ''' </summary>
    Private Sub MakeParentTable()
        Dim column As DataColumn

        Dim indexTable As IDictionary(Of String, String)

        indexTable = dataController.IndexTable
        sorted = New SortedDictionary(Of Integer, String)

        For Each key As String In indexTable.Keys
            sorted.Add(CInt(indexTable(key)), key)
        Next key

        Dim row As DataRow

        For Each key As String In sorted.Values
            column = New DataColumn
            ' Only the relative-number column holds text; every other parameter column is typed
            ' Int32, so the grid rejects non-numeric edits in it (see DataGrid_DataError).
            If key.Equals(My.Resources.RelativeNumber) Then
                column.DataType = System.Type.GetType("System.String")
            Else
                column.DataType = System.Type.GetType("System.Int32")
            End If
            column.ColumnName = key
            column.ReadOnly = False
            column.Unique = False
            column.AutoIncrement = False

            table.Columns.Add(column)
            Try
                ' Dictionary.Add throws when two keys share a display name; that is turned into an
                ' InvalidDataException naming the duplicate.
                analysisHeaderValueTable.Add(analysisParameterHeaderTable.Item(key), key)
            Catch
                Throw New InvalidDataException("Custom name '" + analysisParameterHeaderTable.Item(key) + "' already in use")
            End Try
        Next key

        column = New DataColumn
        column.ColumnName = SequenceNumber
        column.DataType = System.Type.GetType("System.Int32")
        column.ReadOnly = True
        column.Unique = False
        column.AutoIncrement = False

        table.Columns.Add(column)
        dataSet.Tables.Add(table)

        For Each revision As Revision In dataController.getRevisions.Values

            ' A revision is skipped when its sequence number is 0 or already has a row. For
            ' example, revisions with sequence numbers 3, 3 and 4 give two rows, and the row for 3
            ' comes from the first of the two.
            If Not leadingRevisions.ContainsKey(revision.SequenceNumber) And Not revision.SequenceNumber = 0 Then
                row = table.NewRow

                ' Each parameter key of the revision must match a column name. Nothing values are
                ' stored as DBNull because a DataRow cannot hold Nothing.
                For Each itemkey As String In revision.Parameters.Keys
                    If revision.Parameters(itemkey) Is Nothing Then
                        row.Item(itemkey) = DBNull.Value
                    Else
                        row.Item(itemkey) = revision.Parameters(itemkey)
                    End If
                Next itemkey

                row.Item(SequenceNumber) = revision.SequenceNumber
                table.Rows.Add(row)
                leadingRevisions.Add(revision.SequenceNumber, revision.AbsoluteNumber)
            End If
        Next revision

    End Sub


    ''' <summary>
    ''' Toggles the column and then rebuilds the whole menu, so the item moves between the visible
    ''' group and the hidden group. The drop-down is reopened so several columns can be toggled in a
    ''' row.
    ''' </summary>
    Private Sub menuItem_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' Toggle displayed column.
        ' Change the Checked state of the menu item.
        Dim item As System.Windows.Forms.ToolStripMenuItem = _
            CType(sender, System.Windows.Forms.ToolStripMenuItem)
        If item.Checked Then
            item.Checked = False
            DataGrid.Columns(Me.analysisHeaderValueTable(item.Text)).Visible = False
        Else
            item.Checked = True
            DataGrid.Columns(Me.analysisHeaderValueTable(item.Text)).Visible = True
        End If
        createMenu()
        mnuView.ShowDropDown()
    End Sub ' menuItem_Click

    ''' <summary>
    ''' Rebuilds the View menu from scratch: visible columns come first, then hidden ones, each
    ''' group ordered by ParameterComparer over the parameter keys. The item text is the display
    ''' name, which menuItem_Click maps back to a key.
    ''' </summary>
    Private Sub createMenu()
        Dim compare As ParameterComparer = New ParameterComparer
        Dim menuItem As System.Windows.Forms.ToolStripMenuItem
        Dim separator As System.Windows.Forms.ToolStripSeparator
        Dim sorted As SortedList = New SortedList(analysisParameterHeaderTable, compare)
        separator = New System.Windows.Forms.ToolStripSeparator
        mnuView.DropDownItems.Clear()
        mnuView.DropDownItems.Add(separator)
        For Each key As String In sorted.Keys
            'for each menuitem
            If DataGrid.Columns(key).Visible Then
                menuItem = New System.Windows.Forms.ToolStripMenuItem(analysisParameterHeaderTable.Item(key), Nothing, New EventHandler(AddressOf menuItem_Click))
                menuItem.Checked = True
                mnuView.DropDownItems.Add(menuItem)
            End If
        Next key

        mnuView.DropDownItems.Add(separator)
        For Each key As String In sorted.Keys
            'for each menuitem
            If Not DataGrid.Columns(key).Visible Then
                menuItem = New System.Windows.Forms.ToolStripMenuItem(analysisParameterHeaderTable.Item(key), Nothing, New EventHandler(AddressOf menuItem_Click))
                menuItem.Checked = False
                mnuView.DropDownItems.Add(menuItem)
            End If
        Next key
    End Sub
#End Region

#Region ")  Columns Added by User Actions "
    ''' <summary>
    ''' Opens the dialog in mode 1 with empty name and description. On OK, it adds an Int32 column
    ''' under a generated key and records the user's name and description in all three lookup
    ''' tables.
    ''' </summary>
    Private Sub btnNewColumn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNewColumn.Click


        'Check if unique name
        Dim newColumn As NewColumnDialogBox
        newColumn = New NewColumnDialogBox(Me, 1, "", "")
        If newColumn.ShowDialog() = Windows.Forms.DialogResult.OK Then

            Dim column As DataColumn
            column = New DataColumn
            column.DataType = System.Type.GetType("System.Int32")
            Dim columnKey As String
            Dim newExt As Integer = 0
            ' Picks the lowest free suffix. For example, if CustomParameter0 and CustomParameter1
            ' exist, the new key is CustomParameter2.
            Do While analysisParameterHeaderTable.ContainsKey("CustomParameter" & newExt)
                newExt = newExt + 1
            Loop
            columnKey = "CustomParameter" & newExt
            column.ColumnName = columnKey
            column.ReadOnly = False
            column.Unique = False
            column.AutoIncrement = False
            table.Columns.Add(column)
            ' Adding to the bound table generates the grid column, in the last display position.
            ' Mono's grid generates none, so it is added to the grid here.
            If DataGrid.Columns(column.ColumnName) Is Nothing Then
                DataGrid.Columns.Add(New DataGridViewTextBoxColumn With {.Name = columnKey, .DataPropertyName = columnKey})
            End If
            DataGrid.Columns(column.ColumnName).HeaderText = newColumn.ColumnName
            DataGrid.Columns(column.ColumnName).ToolTipText = newColumn.Description
            Dim menuItem As System.Windows.Forms.ToolStripMenuItem
            ' The item is appended checked rather than rebuilding the menu, so it sits after the
            ' existing items until createMenu next runs.
            menuItem = New System.Windows.Forms.ToolStripMenuItem(newColumn.ColumnName, Nothing, New EventHandler(AddressOf menuItem_Click))
            menuItem.Checked = True
            mnuView.DropDownItems.Add(menuItem)

            analysisHeaderValueTable.Add(newColumn.ColumnName, columnKey)
            analysisParameterHeaderTable.Add(columnKey, newColumn.ColumnName)
            analysisParameterDescriptionTable.Add(columnKey, newColumn.Description)
        End If
    End Sub

    ''' <summary>
    ''' Used for tests
    ''' </summary>
    ''' <param name="name"></param>
    ''' <returns>System.Boolean</returns>
    ''' <remarks></remarks>
    Public Function checkColumnNameAvailable(ByVal name As String)
        ' True when no column currently uses the name as its display name.
        Return Not analysisHeaderValueTable.ContainsKey(name)
    End Function

#End Region

#Region ")  Handles Data Based and GUI User Actions  "
    ''' <summary>
    ''' Only navigation, full-text and reset events change the highlight. The previously highlighted
    ''' row is reset to the plain background, then every row whose sequence cell equals the chosen
    ''' sequence number is highlighted.
    ''' </summary>
    Public Sub NotifyChange(ByVal typeOfEvent As EnumTypeEvent, ByVal change As Object, ByVal revisions As Object) Implements IObserver.NotifyChange
        If typeOfEvent = EnumTypeEvent.NEXT_REVISION Or typeOfEvent = EnumTypeEvent.PREVIOUS_REVISION Or typeOfEvent = EnumTypeEvent.FULL_TEXT Or typeOfEvent = EnumTypeEvent.RESET Then

            Dim numberOfRows As Long = DataGrid.RowCount
            Dim currentSequenceNumber As Integer
            Dim revision As Revision = revisions

            Dim i As Integer = 0
            ' The revision's own sequence number is used only when it is the last revision and the
            ' controller is on the last event of the current revision; in every other case the
            ' controller's previous sequence number is used. If neither branch applies, the value
            ' stays 0, which no loaded row has.
            If dataController.RevisionCount - 1 > revision.AbsoluteNumber OrElse dataController.CurrentRevisionEventNumber < dataController.CurrentRevisionEventCount - 1 Then
                currentSequenceNumber = dataController.PreviousSequenceNumber
            ElseIf dataController.CurrentRevisionEventNumber = dataController.CurrentRevisionEventCount - 1 Then
                currentSequenceNumber = revision.SequenceNumber
            End If
            Dim columnIndex As Integer
            columnIndex = DataGrid.Columns(SequenceNumber).Index
            If Not oldRowId = -1 Then
                DataGrid.Rows(oldRowId).DefaultCellStyle.BackColor = Color.FromArgb(255, 247, 247, 247)
            End If
            ' The scan stops before the last grid row, which is the empty new-row placeholder when
            ' the grid allows adding rows.
            While i < numberOfRows - 1
                If DataGrid(columnIndex, i).Value.Equals(currentSequenceNumber) Then
                    oldRowId = i
                    DataGrid.Rows(i).DefaultCellStyle.BackColor = Color.FromArgb(255, 217, 227, 237)
                End If
                i = i + 1
            End While
        End If
    End Sub ' NotifyChange

    ''' <summary>
    ''' Writes the header (each key with its display name, column position and description), then
    ''' one revision element per controller revision, then the grid rows that have no sequence
    ''' number.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSave.Click
        Dim xmlDoc As XmlDataDocument = New XmlDataDocument()

        Dim defaultFileName As String = dataController.RevisionAnalysisFileName
        Dim fileName As String

        ' An existing file is never overwritten. A numeric suffix is inserted before the
        ' extension: if log.xml exists, the name becomes log0.xml, or log1.xml if log0.xml also
        ' exists, and so on.
        If File.Exists(defaultFileName) Then
            Dim ext As String = ".xml"
            Dim nameWithoutExtension As String = defaultFileName.Remove(defaultFileName.LastIndexOf(ext))
            Dim i As Integer = 0

            While File.Exists(nameWithoutExtension + i.ToString + ext)
                i = i + 1
            End While
            fileName = nameWithoutExtension + i.ToString + ext

        Else
            fileName = defaultFileName
        End If

        Using xmlWriter As XmlTextWriter = New XmlTextWriter(fileName, System.Text.Encoding.UTF8)
        With xmlWriter
            .Formatting = Formatting.Indented
            .Indentation = 4

            .WriteStartDocument()
            ' Adds a stylesheet processing instruction so XSLT-aware viewers render the file with
            ' xml_revisions.xsl.
            .WriteProcessingInstruction("xml-stylesheet", "type=""text/xsl"" href=""xml_revisions.xsl""")

            .WriteStartElement("revisions")
            .WriteStartAttribute("xmlns:xsi")
            .WriteString("http://www.w3.org/2001/XMLSchema-instance")
            .WriteEndAttribute()

            ' Saving the header of the inputlog - that is the keys and values
            ' the values is the user friendly label e.g. "Revision relative number"
            ' the key is the chosen save key, e.g. "recnumber"

            .WriteStartElement("header")
            For Each key As String In Me.analysisParameterHeaderTable.Keys
                .WriteStartElement(key)

                ' Added name attribute, indent issue was resolved
                .WriteStartAttribute("name")
                .WriteString(Me.analysisParameterHeaderTable.Item(key))
                .WriteEndAttribute()

                ' To reflect the columns that had been reordered the revision and absolute numbers 
                ' are switched if occured
                ' index attribute is used for sorting columns in table generation for the htm files  
                .WriteStartAttribute("index")
                ' The hidden sequence column holds a display slot, so positions after it are
                ' shifted down by one. For example, if the sequence column is at 3, a column at 5
                ' gets index 4 and a column at 2 stays 2.
                If Me.DataGrid.Columns(key).DisplayIndex < DataGrid.Columns(SequenceNumber).DisplayIndex Then

                    .WriteString(DataGrid.Columns(key).DisplayIndex)
                Else
                    .WriteString(DataGrid.Columns(key).DisplayIndex - 1)
                End If
                .WriteEndAttribute()

                ' Adding description
                .WriteString(Me.analysisParameterDescriptionTable.Item(key))
                .WriteEndElement()
            Next
            .WriteEndElement()


            Dim row As Object = 0
            Dim column As Object = 0
            Dim noSequenceRevisions As New Dictionary(Of Integer, IDictionary(Of Object, Object))
            Dim withSequenceRevisions As New Dictionary(Of Integer, IDictionary(Of Object, Object))
            Dim list As IDictionary(Of Object, Object)
            Dim emptySeqnr As Boolean
            Dim sequenceKey As Integer

            ' Copies every grid row except the last placeholder row into a dictionary of column
            ' name to raw cell value. Rows with a sequence number are keyed by that number; rows
            ' without one are keyed 0, 1, 2 and so on in grid order.
            While row < Me.DataGrid.RowCount - 1
                emptySeqnr = False
                ' This default key is used only when the sequence cell is DBNull; it equals the
                ' number of such rows collected so far.
                sequenceKey = withSequenceRevisions.Count
                If Not TypeOf Me.DataGrid.Item(SequenceNumber, row).Value Is DBNull Then
                    sequenceKey = Me.DataGrid.Item(SequenceNumber, row).Value
                Else
                    emptySeqnr = True
                End If

                list = New Dictionary(Of Object, Object)

                While column <= Me.DataGrid.ColumnCount - 1

                    If Not Me.DataGrid.Columns(column).Name.Equals(SequenceNumber) Then
                        list.Add(Me.DataGrid.Columns(column).Name, Me.DataGrid.Item(column, row).Value)
                    End If
                    column = column + 1
                End While
                If emptySeqnr Then

                    withSequenceRevisions.Add(sequenceKey, list)
                Else
                    noSequenceRevisions.Add(sequenceKey, list)

                End If

                column = 0
                row = row + 1
            End While

            ' Revisions are written in the controller's order. When a grid row exists for the
            ' sequence number, five fixed fields come first in a set order, followed by the row's
            ' remaining columns.
            For Each revision As Revision In Me.dataController.getRevisions.Values
                .WriteStartElement("revision")

                If noSequenceRevisions.ContainsKey(revision.SequenceNumber) Then

                    ' New data grid implementation: fetch parameters from matrix object
                    WriteRemoveElement(xmlWriter, "starttime", noSequenceRevisions.Item(revision.SequenceNumber))
                    WriteRemoveElement(xmlWriter, "endtime", noSequenceRevisions.Item(revision.SequenceNumber))
                    WriteRemoveElement(xmlWriter, "revisiontype", noSequenceRevisions.Item(revision.SequenceNumber))

                    If revision.SequenceNumber <> 0 Then
                        WriteRemoveElement(xmlWriter, "seqnumber", noSequenceRevisions.Item(revision.SequenceNumber))
                    End If

                    WriteRemoveElement(xmlWriter, "recnumber", noSequenceRevisions.Item(revision.SequenceNumber))

                    ' These are the columns left after the five fixed ones were removed. DBNull
                    ' becomes an empty string, which WriteElement skips, so empty cells produce no
                    ' element.
                    For Each keyValuePair As KeyValuePair(Of Object, Object) In noSequenceRevisions.Item(revision.SequenceNumber)
                        If Not TypeOf (keyValuePair.Value) Is DBNull Then
                            WriteElement(xmlWriter, keyValuePair.Key, keyValuePair.Value)
                        Else
                            WriteElement(xmlWriter, keyValuePair.Key, String.Empty)
                        End If
                    Next

                    ' Removing the entry means a later revision with the same sequence number
                    ' takes the else branch.
                    noSequenceRevisions.Remove(revision.SequenceNumber)
                Else
                    ' New data grid implementation: fetch parameters from matrix object
                    WriteElement(xmlWriter, "starttime", revision.StartTime.ToString())
                    WriteElement(xmlWriter, "endtime", revision.EndTime.ToString())
                    WriteElement(xmlWriter, "revisiontype", revision.Type)

                    If revision.SequenceNumber <> 0 Then
                        WriteElement(xmlWriter, "seqnumber", revision.SequenceNumber.ToString())
                    End If

                    WriteElement(xmlWriter, "recnumber", revision.RelativeNumber)

                End If

                .WriteEndElement()
            Next

            ' Rows without a sequence number are written after all revisions, sorted by their
            ' seqnumber column value. A DBNull value counts as -1 and so sorts first; rows with
            ' equal values keep their grid order.
            Dim sortedList As New SortedList(Of Integer, List(Of Integer))
            Dim seqNum As Integer

            For Each revision As Integer In withSequenceRevisions.Keys

                If TypeOf (withSequenceRevisions.Item(revision).Item("seqnumber")) Is DBNull Then
                    seqNum = -1
                Else
                    seqNum = withSequenceRevisions.Item(revision).Item("seqnumber")
                End If

                If sortedList.ContainsKey(seqNum) Then
                    sortedList.Item(seqNum).Add(revision)

                Else
                    Dim newList As New List(Of Integer)
                    sortedList.Item(seqNum) = newList
                    newList.Add(revision)
                End If
            Next

            For Each seqNr As Integer In sortedList.Keys
                For Each revision As Integer In sortedList.Item(seqNr)
                    .WriteStartElement("revision")

                    ' A copy is used so removing the fixed fields leaves the collected row
                    ' untouched.
                    list = New Dictionary(Of Object, Object)(withSequenceRevisions.Item(revision))

                    WriteRemoveElement(xmlWriter, "starttime", list)
                    WriteRemoveElement(xmlWriter, "endtime", list)
                    WriteRemoveElement(xmlWriter, "revisiontype", list)
                    WriteRemoveElement(xmlWriter, "seqnumber", list)
                    WriteRemoveElement(xmlWriter, "recnumber", list)

                    For Each keyValuePair As KeyValuePair(Of Object, Object) In list
                        If Not TypeOf (keyValuePair.Value) Is DBNull Then
                            WriteElement(xmlWriter, keyValuePair.Key.ToString(), keyValuePair.Value.ToString())
                        Else
                            WriteElement(xmlWriter, keyValuePair.Key.ToString(), String.Empty)
                        End If
                    Next
                    .WriteEndElement()
                Next
            Next

            .WriteEndElement()

            .WriteEndDocument()
            .Close()
        End With
        End Using
        MsgBox("File '" + fileName + "' was succesfully saved.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Inputlog")
    End Sub ' btnSave_Click

    ''' <summary>
    ''' Writes the entry and then removes it from the dictionary, so the later loop over the
    ''' remaining pairs does not write it a second time. The key must be present in the dictionary.
    ''' </summary>
    Private Sub WriteRemoveElement(ByRef xmlWriter As XmlTextWriter, ByVal key As Object, ByRef list As IDictionary(Of Object, Object))
        If Not TypeOf (list.Item(key)) Is DBNull Then
            WriteElement(xmlWriter, key.ToString(), list.Item(key))
        Else
            WriteElement(xmlWriter, key.ToString(), String.Empty)
        End If
        list.Remove(key)
    End Sub

    ''' <summary>
    ''' A null or empty value writes nothing at all, not even an empty element.
    ''' </summary>
    Private Sub WriteElement(ByRef xmlWriter As XmlTextWriter, ByVal name As String, ByVal value As String)
        If Not String.IsNullOrEmpty(value) Then
            xmlWriter.WriteStartElement(name)
            xmlWriter.WriteString(value)
            xmlWriter.WriteEndElement()
        End If
    End Sub ' WriteElement

    ''' <summary>
    ''' Opens the dialog in mode 2, prefilled with the column's current name and description. The
    ''' grid header always changes, but the lookup tables change only when the old display name was
    ''' registered in the reverse table.
    ''' </summary>
    Private Sub DataGrid_ColumnHeaderMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGrid.ColumnHeaderMouseDoubleClick
        Dim columnName As String
        Dim description As String
        columnName = DataGrid.Columns(e.ColumnIndex).HeaderText
        description = DataGrid.Columns(e.ColumnIndex).ToolTipText
        Dim newColumn As NewColumnDialogBox = New NewColumnDialogBox(Me, 2, columnName, description)

        If newColumn.ShowDialog() = Windows.Forms.DialogResult.OK Then
            DataGrid.Columns(e.ColumnIndex).HeaderText = newColumn.ColumnName
            DataGrid.Columns(e.ColumnIndex).ToolTipText = newColumn.Description
            If analysisHeaderValueTable.ContainsKey(columnName) Then
                analysisHeaderValueTable.Remove(columnName)
                analysisHeaderValueTable.Add(newColumn.ColumnName, DataGrid.Columns(e.ColumnIndex).Name)
                analysisParameterHeaderTable(DataGrid.Columns(e.ColumnIndex).Name) = newColumn.ColumnName
                If newColumn.Description.Length > 0 Then
                    analysisParameterDescriptionTable(DataGrid.Columns(e.ColumnIndex).Name) = newColumn.Description
                Else
                    ' An empty description is stored as a single space.
                    analysisParameterDescriptionTable(DataGrid.Columns(e.ColumnIndex).Name) = " "
                End If
                ' The View menu lists the display names, so it is rebuilt with the new one.
                createMenu()
            End If
        End If
    End Sub


#End Region

    ''' <summary>
    ''' InitializeComponent must run first so the grid and menu exist when LoadThis uses them.
    ''' </summary>
    Public Sub New(ByVal controller As DataController)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        dataController = controller
        LoadThis()
    End Sub

    ''' <summary>
    ''' Inside a ReplayForm MDI parent, the form is only hidden, so the instance and its grid keep
    ''' their state while the parent updates its menu. Otherwise the form is closed.
    ''' </summary>
    Private Sub lblClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lblClose.Click
        If Me.MdiParent IsNot Nothing AndAlso TypeOf Me.MdiParent Is ReplayForm Then
            Me.Visible = False
            DirectCast(Me.MdiParent, ReplayForm).updateMenu(Me)
        Else
            Me.Close()
        End If
    End Sub

    Private Sub DataGrid_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGrid.DataError
        ' For documentation on this handler notice that the error occurs in the DataGridView, not in the Datastructure
        ' http://msdn.microsoft.com/en-us/library/system.windows.forms.datagridview.dataerror.aspx
        ' Since we never throw exceptions ourselves and we have a private field of type DataGridViewColumn that wee need
        ' to avoid exceptions when richtextboxes are clicked while we are setting up the datagrid. We set the exception to false
        ' it will then behave the way the grid is designed to do.

        Dim dataGridCol As DataGridViewColumn


        dataGridCol = Me.DataGrid.Columns(e.ColumnIndex)
        ' The row is shown 1-based. The message names the column's expected type and the cell's
        ' current value, which Cancel restores.
        Dim answer As MsgBoxResult = MsgBox("New value for column " + dataGridCol.Name + ", row " + CStr(e.RowIndex + 1) +
            " has wrong data type or format , expected data type: " + dataGridCol.ValueType.Name + vbNewLine +
            "Click Cancel to revert value to " & Me.DataGrid.Item(e.ColumnIndex, e.RowIndex).Value, MsgBoxStyle.Critical + MsgBoxStyle.OkCancel, "Inputlog - Cell value type mismatch")

        If answer = MsgBoxResult.Cancel Then
            DataGrid.CancelEdit()
        End If

        dataGridCol = Nothing
        ' Suppresses the grid's own exception after the user has chosen.
        e.ThrowException = False

    End Sub
End Class 'MatrixForm
