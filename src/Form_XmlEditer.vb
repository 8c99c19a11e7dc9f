Imports System
Imports System.Data
Imports System.Windows.Forms
Imports System.Xml
Imports System.ComponentModel
Public Class Form_XmlEditer
    ''' <summary>
    ''' Single editing buffer shown in the property grid; edits are copied back to the focused row
    ''' in PropertyGrid1_PropertyValueChanged.
    ''' </summary>
    Dim DC As New DataColumn
    ''' <summary>
    ''' Rows added so far, deleted ones included; numbers the next added row.
    ''' </summary>
    Dim RowsAdded As Integer

    Private Sub Form_XmlEditer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Index 0 is "不包括架构", so files are saved without schema unless the user switches.
        ToolStripLX.SelectedIndex = 0
    End Sub
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Dim lv As New ListViewItem(CStr(RowsAdded + 1))
        ' RowsAdded is counted up after Add, so the suffix is one less than the ID, e.g. ID "3" gets
        ' "ColumnName2"; a deleted row's ID and name are not given again.
        lv.SubItems.Add("ColumnName" & RowsAdded)
        lv.SubItems.Add("System.String")
        lv.SubItems.Add("DefaultValue")
        ListView1.Items.Add(lv)
        RowsAdded += 1
    End Sub
    Private Sub ListView1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        Try
            DC.ColumnName = ListView1.FocusedItem.SubItems(1).Text
            ' The previous row's default is cleared so the new type never has to convert it; type
            ' is set before the default so the default text is converted to that type. A missing
            ' focused item, or a default that the row's own type cannot take, is swallowed.
            DC.DefaultValue = DBNull.Value
            DC.DataType = RowType(ListView1.FocusedItem.SubItems(2).Text)
            DC.DefaultValue = ListView1.FocusedItem.SubItems(3).Text
            PropertyGrid1.SelectedObject = DC
            PropertyGrid1.Refresh()
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' The type that a row's type text names. The grid also offers System.Data's own types
    ''' (SqlTypes), which Type.GetType does not find.
    ''' </summary>
    Private Function RowType(ByVal TypeName As String) As System.Type
        Return If(System.Type.GetType(TypeName), GetType(DataColumn).Assembly.GetType(TypeName))
    End Function
    Private Sub PropertyGrid1_PropertyValueChanged(ByVal s As Object, ByVal e As System.Windows.Forms.PropertyValueChangedEventArgs) Handles PropertyGrid1.PropertyValueChanged
        Try
            Dim I As Integer
            For I = 0 To ListView1.Items.Count - 1
                ' The focused row is skipped so keeping its own name is not a clash. On a clash
                ' the list row is left unchanged.
                If ListView1.Items(I).SubItems(1).Text = DC.ColumnName And I <> ListView1.FocusedItem.Index Then
                    MessageBox.Show("字段名称：[" & DC.ColumnName & "]　已经存在，请更换值重新操作！", "列名重名：", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            Next
            ListView1.FocusedItem.SubItems(1).Text = DC.ColumnName
            ListView1.FocusedItem.SubItems(2).Text = DC.DataType.ToString
            ListView1.FocusedItem.SubItems(3).Text = DC.DefaultValue.ToString
        Catch
            MessageBox.Show(Err.Description)
        End Try
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        Try
            ListView1.Items.RemoveAt(ListView1.FocusedItem.Index)
        Catch

        End Try

    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        Me.Close()
    End Sub

    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        Try
            If ListView1.Items.Count = 0 Then
                MessageBox.Show("没有可保存的数据项!", "系统提示:", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            ' The table name becomes the element name in the XML.
            If ToolStripTextDTName.Text.Trim = "" Then ToolStripTextDTName.Text = "ElmebexSystemSet"
            Dim DataTable1 As New DataTable(ToolStripTextDTName.Text)
            Dim dr As DataRow = DataTable1.NewRow()
            Dim I As Integer
            For I = 0 To ListView1.Items.Count - 1
                Dim DC As New DataColumn(ListView1.Items(I).SubItems(1).Text, RowType(ListView1.Items(I).SubItems(2).Text))
                DataTable1.Columns.Add(DC)
                dr.Item(I) = ListView1.Items(I).SubItems(3).Text
            Next
            DataTable1.Rows.Add(dr)
            DataTable1.AcceptChanges()
            Dim chooseFilename As New SaveFileDialog

            chooseFilename.Title = "请输入您要保存的配置文件名："
            chooseFilename.Filter = "Microsoft 通用配置文件(*.XML)|*.xml"
            If chooseFilename.ShowDialog() = DialogResult.OK Then
                ' Index 1 is "包括架构".
                If ToolStripLX.SelectedIndex = 1 Then
                    DataTable1.WriteXml(chooseFilename.FileName, XmlWriteMode.WriteSchema)
                Else
                    DataTable1.WriteXml(chooseFilename.FileName, XmlWriteMode.IgnoreSchema)
                End If
            End If
            chooseFilename.Dispose()
        Catch

            MessageBox.Show("系统在保存ＸＭＬ文件时出现：" & Err.Description, "系统提示：", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try


    End Sub

    Private Sub ToolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton6.Click
        Dim S As String = "针对选定的数据行，可以在［属性］窗口中修改其值，操作方法如下：" & vbCrLf & "　　［字段名称］的值对应属性窗口中的<ColumnName>；" & vbCrLf & "　　［字段数据类型］的值对应属性窗口中的<DataType>；" & vbCrLf & "　　［字段数据值］的值对应属性窗口中的<DefaultValue>；" & vbCrLf & " 将其修改成要的值即可,DataTable是指保存Xml文件的架构名称,可不输入！"
        MessageBox.Show(S, "系统提示:", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub


End Class
