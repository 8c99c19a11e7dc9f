Imports System.ComponentModel
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports System.Xml
Imports Xunit

' Drives the real window under Mono and Xvfb: modal message boxes and the save dialog are forms
' in Application.OpenForms, answered by a timer that ticks inside their modal loop.
Public Class Form_XmlEditerTests

    ' The window as the program shows it, with rows added through its 添加数据列 button.
    Private Shared Function Opened(Optional rows As Integer = 0) As Form_XmlEditer
        Dim f As New Form_XmlEditer
        ' Showing the window first raises its Load event, so rows are added to the same loaded
        ' state the running program has.
        f.Show()
        ' With the default of 0 the loop is skipped and the window opens with an empty list.
        For I = 1 To rows
            f.ToolStripButton1.PerformClick()
        Next
        Return f
    End Function

    Private Shared Function RowTexts(f As Form_XmlEditer, index As Integer) As IEnumerable(Of String)
        ' Every cell is returned, including the leading number cell, so expectations read as
        ' number, column name, type name, default value, e.g. {"1", "ColumnName0",
        ' "System.String", "DefaultValue"}.
        Return f.ListView1.Items(index).SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text)
    End Function

    ' Selects the row as a mouse click does: it alone is selected, and it has the focus.
    Private Shared Sub ClickRow(f As Form_XmlEditer, index As Integer)
        ' Clearing first keeps a previously clicked row from staying selected beside the new one.
        f.ListView1.SelectedItems.Clear()
        ' Focus is moved before selecting, so anything run by the selection change already sees
        ' this row as focused.
        f.ListView1.Items(index).Focused = True
        f.ListView1.Items(index).Selected = True
    End Sub

    ' Sets a property of the object that the grid shows and raises PropertyValueChanged as the grid does.
    Private Shared Sub EditInGrid(f As Form_XmlEditer, name As String, value As Object)
        Dim shown = f.PropertyGrid1.SelectedObject
        ' Going through the type descriptor lets the property be named by a string, the way the
        ' grid reaches it.
        TypeDescriptor.GetProperties(shown)(name).SetValue(shown, value)
        ' OnPropertyValueChanged is protected, hence the reflection; the args carry Nothing for
        ' the changed item and old value, so the form's handler has to read the edited object from
        ' the grid itself.
        GetType(PropertyGrid).GetMethod("OnPropertyValueChanged", BindingFlags.NonPublic Or BindingFlags.Instance).
            Invoke(f.PropertyGrid1, {New PropertyValueChangedEventArgs(Nothing, Nothing)})
    End Sub

    ' Runs the action; every message box it shows is read ("caption|text") and closed, and the save
    ' dialog is answered with the file name given and its Save button.
    Private Shared Function Answering(action As Action, Optional saveAs As String = Nothing) As List(Of String)
        Dim shown As New List(Of String)
        ' A Windows Forms timer ticks through the message loop, so it still fires while action is
        ' blocked inside a modal ShowDialog; Using stops and disposes it once action returns.
        Using t As New Timer With {.Interval = 50}
            AddHandler t.Tick,
                Sub()
                    ' ToList takes a snapshot because closing a form changes
                    ' Application.OpenForms; the editor itself and hidden forms are left out.
                    For Each m In Application.OpenForms.Cast(Of Form)().Where(Function(o) TypeOf o IsNot Form_XmlEditer AndAlso o.Visible).ToList()
                        ' A visible form with a non-public msgbox_text field is taken as a message
                        ' box; any other visible form is taken as the save dialog.
                        Dim text = m.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                        If text IsNot Nothing Then
                            ' Tests split on "|" to get the caption alone.
                            shown.Add(m.Text & "|" & CStr(text.GetValue(m)))
                            m.Close()
                        Else
                            shown.Add(m.Text)
                            ' The exact-type check passes over derived combo boxes; the editable
                            ' DropDown box is where the file name is typed.
                            m.Controls.OfType(Of ComboBox)().First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = saveAs
                            ' The dialog's accept button saves under the typed name and closes it.
                            CType(m.AcceptButton, Button).PerformClick()
                        End If
                    Next
                End Sub
            ' Starting before action means the first tick comes 50 ms after the modal loop begins.
            t.Start()
            action()
        End Using
        ' The list stays empty if action showed nothing.
        Return shown
    End Function

    <Fact>
    Public Sub Start_ShowsEditorWithoutSchemaAndToolbarImages()
        ' Results are copied out so the assertions run after the entry point returns, not inside
        ' the tick.
        Dim choice As Object = Nothing, images As Boolean
        Using t As New Timer With {.Interval = 100}
            AddHandler t.Tick, Sub()
                                   ' Stopping at once makes the tick run a single time.
                                   t.Stop()
                                   Dim shown = Application.OpenForms.OfType(Of Form_XmlEditer)().Single()
                                   choice = shown.ToolStripLX.SelectedItem
                                   images = shown.ToolStrip1.Items.OfType(Of ToolStripButton)().All(Function(b) b.Image IsNot Nothing)
                                   shown.Close()
                               End Sub
            t.Start()
            ' The program's own Main runs on this thread, so the tick fires while the program
            ' pumps messages.
            GetType(Form_XmlEditer).Assembly.EntryPoint.Invoke(Nothing, Nothing)
        End Using
        Assert.Equal("不包括架构", choice)
        Assert.True(images)
    End Sub

    <Fact>
    Public Sub SelectingRows_ShowsEachRowsOwnFieldAndAnEditKeepsItsType()
        Using f = Opened(3)
            ' Cells are edited directly, so what the grid shows on a later click must come from
            ' the row's text.
            f.ListView1.Items(1).SubItems(2).Text = "System.Int32"
            f.ListView1.Items(1).SubItems(3).Text = "8080"
            f.ListView1.Items(2).SubItems(2).Text = "System.Data.SqlTypes.SqlString"
            ClickRow(f, 0)
            Dim shown = CType(f.PropertyGrid1.SelectedObject, DataColumn)
            Assert.Equal({"ColumnName0", "System.String", "DefaultValue"}, {shown.ColumnName, shown.DataType.ToString(), shown.DefaultValue})
            ClickRow(f, 1)
            shown = CType(f.PropertyGrid1.SelectedObject, DataColumn)
            ' The text "8080" comes back as the integer 8080, converted to the row's System.Int32
            ' type.
            Assert.Equal({"ColumnName1", "System.Int32", 8080}, {shown.ColumnName, shown.DataType.ToString(), shown.DefaultValue})
            EditInGrid(f, "DefaultValue", "9090")
            ' The edit made in the grid is written back into row 1's cells as text.
            Assert.Equal({"2", "ColumnName1", "System.Int32", "9090"}, RowTexts(f, 1))
            ClickRow(f, 2)
            shown = CType(f.PropertyGrid1.SelectedObject, DataColumn)
            Assert.Equal({"ColumnName2", "System.Data.SqlTypes.SqlString"}, {shown.ColumnName, shown.DataType.ToString()})
        End Using
    End Sub

    <Fact>
    Public Sub AddField_AddsNumberedStringRowsAndGivesNoDeletedRowsNumberAgain()
        Using f = Opened()
            f.ToolStripButton1.PerformClick()
            f.ToolStripButton1.PerformClick()
            Assert.Equal({"1", "ColumnName0", "System.String", "DefaultValue"}, RowTexts(f, 0))
            Assert.Equal({"2", "ColumnName1", "System.String", "DefaultValue"}, RowTexts(f, 1))
            ClickRow(f, 0)
            f.ToolStripButton2.PerformClick()
            f.ToolStripButton1.PerformClick()
            ' After row 1 is deleted, the new row gets number 3 and ColumnName2, not the 2 that
            ' one remaining row plus one would give, so no number is reused.
            Assert.Equal({"3", "ColumnName2", "System.String", "DefaultValue"}, RowTexts(f, 1))
        End Using
    End Sub

    <Fact>
    Public Sub EditField_WritesTheFocusedRowAndRefusesAnotherRowsName()
        Using f = Opened(2)
            ClickRow(f, 1)
            EditInGrid(f, "ColumnName", "Port")
            EditInGrid(f, "DefaultValue", "8080")
            ' A Type object is shown in the row by its full name, System.Int32.
            EditInGrid(f, "DataType", GetType(Integer))
            Assert.Equal({"2", "Port", "System.Int32", "8080"}, RowTexts(f, 1))
            ' ColumnName0 already belongs to row 0, so the rename is refused with a message box.
            Dim shown = Answering(Sub() EditInGrid(f, "ColumnName", "ColumnName0"))
            Assert.Equal("列名重名：", shown.Single().Split("|"c)(0))
            ' Row 1 keeps the name it had before the refused edit.
            Assert.Equal("Port", RowTexts(f, 1)(1))
        End Using
    End Sub

    <Fact>
    Public Sub DeleteField_RemovesOnlyTheFocusedRow()
        Using f = Opened(3)
            ClickRow(f, 1)
            f.ToolStripButton2.PerformClick()
            ' The rows on either side of the deleted one keep their order.
            Assert.Equal({"ColumnName0", "ColumnName2"}, f.ListView1.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(1).Text))
        End Using
    End Sub

    <Fact>
    Public Sub Save_WithoutRowsOnlyTellsSo()
        Using f = Opened()
            Dim shown = Answering(Sub() f.ToolStripButton4.PerformClick())
            ' Exactly one message and no save dialog.
            Assert.Equal({"系统提示:|没有可保存的数据项!"}, shown)
        End Using
    End Sub

    <Fact>
    Public Sub Save_WritesOneElementPerTableWithOrWithoutSchema()
        ' A fresh random folder under the temp path; Finally deletes it even when an assertion
        ' fails.
        Dim folder = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
        Try
            Using f = Opened(2)
                f.ListView1.Items(1).SubItems(2).Text = "System.Int32"
                f.ListView1.Items(1).SubItems(3).Text = "8080"
                f.ListView1.Items(0).SubItems(2).Text = "System.Data.SqlTypes.SqlString"
                ' The table name becomes the element name, Settings in the first file.
                f.ToolStripTextDTName.Text = "Settings"
                Answering(Sub() f.ToolStripButton4.PerformClick(), Path.Combine(folder, "plain.xml"))
                ' With a blank name the second file uses ElmebexSystemSet as its element.
                f.ToolStripTextDTName.Text = " "
                ' Index 1 of the schema choice writes the schema into the file; the first file,
                ' saved at the default, has none.
                f.ToolStripLX.SelectedIndex = 1
                Answering(Sub() f.ToolStripButton4.PerformClick(), Path.Combine(folder, "schema.xml"))
            End Using
            Dim plain As New XmlDocument, schema As New XmlDocument
            plain.Load(Path.Combine(folder, "plain.xml"))
            schema.Load(Path.Combine(folder, "schema.xml"))
            Dim ns As New XmlNamespaceManager(schema.NameTable)
            ns.AddNamespace("xs", "http://www.w3.org/2001/XMLSchema")
            ns.AddNamespace("msdata", "urn:schemas-microsoft-com:xml-msdata")
            ' Child elements follow row order: the SqlString column's "DefaultValue", then "8080".
            Assert.Equal({"DefaultValue", "8080"}, plain.SelectNodes("//Settings/*").Cast(Of XmlNode)().Select(Function(n) n.InnerText))
            Assert.Null(plain.SelectSingleNode("//xs:schema", ns))
            Assert.Equal("8080", schema.SelectSingleNode("//ElmebexSystemSet/ColumnName1").InnerText)
            ' System.Int32 is written as the XML Schema type xs:int.
            Assert.Equal("xs:int", schema.SelectSingleNode("//xs:element[@name='ColumnName1']/@type", ns).Value)
            ' SqlString has no XML Schema type, so msdata:DataType names it; only its start is
            ' checked, since more may follow the type name.
            Assert.StartsWith("System.Data.SqlTypes.SqlString", schema.SelectSingleNode("//xs:element[@name='ColumnName0']/@msdata:DataType", ns).Value)
        Finally
            Directory.Delete(folder, True)
        End Try
    End Sub

    <Fact>
    Public Sub Help_ExplainsTheGridProperties()
        Using f = Opened()
            Dim shown = Answering(Sub() f.ToolStripButton6.PerformClick()).Single()
            Assert.StartsWith("系统提示:|", shown)
            ' The help text names each grid property in angle brackets.
            Assert.All({"<ColumnName>", "<DataType>", "<DefaultValue>"}, Sub(p) Assert.Contains(p, shown))
        End Using
    End Sub

    <Fact>
    Public Sub Close_ClosesTheWindow()
        ' No Using block: the close button is what should dispose the window.
        Dim f = Opened()
        f.ToolStripButton3.PerformClick()
        Assert.True(f.IsDisposed)
    End Sub
End Class
