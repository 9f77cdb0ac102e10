' Switches the form's display language at run time and reapplies localized resources to its
' controls. Each language button commits grid edits, sets the thread UI culture, records its name
' in publicva.Language, calls the save, re-localization and reload helpers, and finishes by
' reloading "信道表". The Control overload of ApplyResource walks the control tree recursively, and
' the ToolStrip and ToolStripItem overloads cover menu and tool strip items at any depth.
Imports System.ComponentModel
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private MaxFreq As Double = 47000000                 '设置扫描最大频率 
    Private MinFreq As Double = 40000000                 '设置扫描最小频率
    Private CHANNELNUMBER As Integer = 16                '设置RF通道1-16
    Public F_Freq As Boolean = True                     '设置参数显示方式 频率（true）还是信道（flase）显示
    Private Bit0 As Byte = &H1  '0000_0001
    Private Bit1 As Byte = &H2  '0000_0010
    Private Bit2 As Byte = &H4  '0000_0100
    Private Bit3 As Byte = &H8  '0000_1000
    Private Bit4 As Byte = &H10 '0001_0000
    Private Bit5 As Byte = &H20 '0010_0000
    Private Bit6 As Byte = &H40 '0100_0000
    Private Bit7 As Byte = &H80 '1000_0000

    Public Sub New()
        ' The culture is set before InitializeComponent so that the designer's resource lookups
        ' already use the language stored in publicva.Language.
        System.Threading.Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo(publicva.Language)
        InitializeComponent()
    End Sub

    Private Sub ToolStripLabel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripLabel1.Click
        ' EndEdit commits any cell still being edited, so the grids' current values are in place
        ' before the WriteLine_Text calls run.
        DataGridView1.EndEdit()
        DataGridView2.EndEdit()
        System.Threading.Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo("zh-CHS")
        ' CultureInfo.ToString returns the culture name, so "zh-CHS" is what gets stored.
        publicva.Language = System.Threading.Thread.CurrentThread.CurrentUICulture.ToString
        WriteLine_Text("Language")
        WriteLine_Text("信道表")
        Language_rs("zh-CHS")
        ReadLine_Text("信道表")
    End Sub
    Private Sub ToolStripLabel2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripLabel2.Click
        DataGridView1.EndEdit()
        DataGridView2.EndEdit()
        System.Threading.Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo("en")
        publicva.Language = System.Threading.Thread.CurrentThread.CurrentUICulture.ToString
        WriteLine_Text("Language")
        WriteLine_Text("信道表")
        Language_rs("en")
        ReadLine_Text("信道表")
    End Sub
    Private Sub ToolStripLabel繁_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripLabel繁.Click
        DataGridView1.EndEdit()
        DataGridView2.EndEdit()
        System.Threading.Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo("zh-CHT")
        publicva.Language = System.Threading.Thread.CurrentThread.CurrentUICulture.ToString
        WriteLine_Text("Language")
        WriteLine_Text("信道表")
        Language_rs("zh-CHT")
        ReadLine_Text("信道表")
    End Sub
    ''' <summary>
    ''' Handling DataError, even with an empty body, stops the grid from showing its default error
    ''' dialog for bad cell values.
    ''' </summary>
    Private Sub DataGridView1_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
    End Sub
    Private Shared Sub ApplyResource(ByVal control As Control, ByVal res As ComponentResourceManager)
        Dim i As Integer = 0
        ' Applies resources to each child keyed by its Name, then recurses, so nested containers
        ' are covered to any depth.
        For Each ctrl1 As Control In control.Controls
            res.ApplyResources(ctrl1, ctrl1.Name)
            ApplyResource(ctrl1, res)
            ' ToolStrip items are not in Controls, so every tool strip, MenuStrip included, goes
            ' through the item overload to reach nested drop-downs.
            If TypeOf ctrl1 Is ToolStrip Then
                ' The cast makes the call bind to the ToolStrip overload rather than the Control
                ' one.
                ApplyResource(CType(ctrl1, ToolStrip), res)
            End If
            If TypeOf ctrl1 Is ComboBox Then
                For i = 0 To CType(ctrl1, ComboBox).Items.Count - 1
                    ' The Integer is converted to Boolean, so only index 0 takes the Else branch.
                    ' For example, item 0 of combo cb reads key "cb.Items" and item 2 reads
                    ' "cb.Items2".
                    If i Then
                        CType(ctrl1, ComboBox).Items(i) = res.GetString(CType(ctrl1, ComboBox).Name + ".Items" + CStr(i))
                    Else
                        CType(ctrl1, ComboBox).Items(i) = res.GetString(CType(ctrl1, ComboBox).Name + ".Items")
                    End If
                Next
            End If
            ' Grid columns are not in Controls, so each column is localized separately by its own
            ' Name.
            If TypeOf ctrl1 Is DataGridView Then
                For i = 0 To CType(ctrl1, DataGridView).Columns.Count - 1
                    res.ApplyResources(CType(ctrl1, DataGridView).Columns(i), CType(ctrl1, DataGridView).Columns(i).Name)
                Next
            End If
        Next
    End Sub
    Private Shared Sub ApplyResource(ByVal toolstrip As ToolStrip, ByVal resources As ComponentResourceManager)
        If toolstrip.Items.Count > 0 Then
            For Each item As ToolStripItem In toolstrip.Items
                ApplyResource(item, resources)
            Next item
        End If
    End Sub
    Private Shared Sub ApplyResource(ByVal item As ToolStripItem, ByVal resources As ComponentResourceManager)
        resources.ApplyResources(item, item.Name)

        Dim toolStripDropDownItem As ToolStripDropDownItem = Nothing
        ' This is true for menu items and drop-down buttons, whose DropDownItems are then
        ' localized recursively.
        If item.GetType().IsSubclassOf(GetType(ToolStripDropDownItem)) Then
            toolStripDropDownItem = CType(item, ToolStripDropDownItem)

            If toolStripDropDownItem.DropDownItems.Count > 0 Then
                For Each subItem As ToolStripItem In toolStripDropDownItem.DropDownItems
                    ApplyResource(subItem, resources)
                Next subItem
            End If
        End If
    End Sub
End Class
