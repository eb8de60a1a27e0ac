Imports System.Globalization
Imports System.IO
Imports System.Reflection
Imports System.Runtime.InteropServices

''' <summary>
''' Each test gets a fresh instance, so every test has its own shown form and its own temporary
''' folder, and both are gone after Dispose.
''' </summary>
Public Class MainFormTests
    Implements IDisposable

    ReadOnly Form As New MAIN_FRM
    ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())

    Public Sub New()
        ' The invariant culture fixes number formatting, so expected cells such as "9,683" use a
        ' comma as the group separator.
        Threading.Thread.CurrentThread.CurrentCulture = CultureInfo.InvariantCulture
        Form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Form.Dispose()
        ' The folder is deleted recursively, together with any subfolders a test created.
        If Directory.Exists(Folder) Then Directory.Delete(Folder, True)
    End Sub

    ' Writes files of the given sizes under the test's folder, each one subfolder deeper.
    Private Function MakeFolder(ByVal Name As String, ByVal ParamArray Sizes() As Integer) As String
        Dim Where As String = Path.Combine(Folder, Name)
        Dim Nested As String = Where
        Directory.CreateDirectory(Where)
        For i As Integer = 0 To Sizes.Length - 1
            ' A size of 0 gives New Byte(-1) {}, which is an empty array, so a zero-length file is
            ' written.
            File.WriteAllBytes(Path.Combine(Nested, "f" & i), New Byte(Sizes(i) - 1) {})
            ' The next file goes one level deeper, so "a" ends up holding f0, with f1 in a/sub and
            ' so on, and an empty folder below the last file.
            Nested = Directory.CreateDirectory(Path.Combine(Nested, "sub")).FullName
        Next
        Return Where
    End Function

    ' Nested, with an empty and a tiny file: 109,101 bytes in 5 files.
    Private Function SampleFolder() As String
        Return MakeFolder("a", 0, 5, 4096, 5000, 100000)
    End Function

    ' Clicks a link as the user would: its LinkClicked event runs the form's handler.
    Private Shared Sub Click(ByVal Link As LinkLabel)
        ' OnLinkClicked is protected, so it is called through reflection with the first link, and
        ' the handler runs before Click returns.
        GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Link, New Object() {New LinkLabelLinkClickedEventArgs(Link.Links(0))})
    End Sub

    Private Sub Scan(ByVal Link As LinkLabel, ByVal Where As String)
        Form.TextBox1.Text = Where
        Click(Link)
    End Sub

    ' Acts on the next modal dialog from inside its message loop, as the user would.
    Private Shared Sub OnDialog(ByVal Act As Action(Of Form))
        Dim Ticker As New Timer With {.Interval = 100}
        AddHandler Ticker.Tick, Sub()
                                    ' The newest open form is taken. If it is not modal yet, the
                                    ' method waits for the next tick.
                                    Dim Dialog As Form = Application.OpenForms(Application.OpenForms.Count - 1)
                                    If Not Dialog.Modal Then Return
                                    ' The timer is disposed before Act runs, so the action runs
                                    ' only once, even if Act opens another dialog.
                                    Ticker.Dispose()
                                    Act(Dialog)
                                End Sub
        Ticker.Start()
    End Sub

    Private Shared Sub ClickButton(ByVal Dialog As Form, ByVal Text As String)
        Dialog.Controls.OfType(Of Button)().First(Function(Button) Button.Text = Text).PerformClick()
    End Sub

    ' The table's rows, each as its cells joined by "|".
    Private Function Rows() As String()
        Return Form.ListView1.Items.Cast(Of ListViewItem)().Select(Function(Row) String.Join("|", Row.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(Cell) Cell.Text))).ToArray()
    End Function

    <Fact>
    Public Sub MainWindowLoadsAndPaints()
        ' Drawing into a bitmap makes the panel paint, so a failure while painting shows up here.
        Form.AeroPanel.DrawToBitmap(New Bitmap(100, 15), New Rectangle(0, 0, 100, 15))
        Assert.Equal("Ready!", Form.ToolStripStatusLabel1.Text)
    End Sub

    <Fact>
    Public Sub ScanNowFillsOneRowPerClusterSize()
        Scan(Form.LinkLabel1, SampleFolder())
        Dim Table As String() = Rows()
        Assert.Equal(8, Table.Length)
        ' Files of 0, 5, 4096, 5000 and 100000 bytes use 0+1+8+10+196 = 215 clusters of 512 bytes.
        ' Their slack is 507+0+0+120+352 = 979 bytes.
        Assert.Equal("512 Bytes|215|979|0|0|5|0MB", Table(0))
        ' At 4096 bytes a cluster, the files use 0+1+1+2+25 = 29 clusters. The slack is
        ' 4091+0+3192+2400 = 9,683 bytes, which is 9 whole KB.
        Assert.Equal("4 KB|29|9,683|9|0|5|0MB", Table(3))
        ' With 65536-byte clusters, the slack is 65531+61440+60536+31072 = 218,579 bytes.
        Assert.Equal("64 KB|5|218,579|213|0|5|0MB", Table(7))
        Assert.Equal("Finished!", Form.ToolStripStatusLabel1.Text)
        Assert.True(Form.LinkLabel1.Enabled AndAlso Form.LinkLabel6.Enabled)
    End Sub

    <DllImport("libc")>
    Private Shared Function chmod(ByVal Path As String, ByVal Mode As Integer) As Integer
    End Function

    ' Sets the user that this thread's file access is checked for.
    <DllImport("libc")>
    Private Shared Function setfsuid(ByVal Uid As Integer) As Integer
    End Function

    <Fact>
    Public Sub AppendScanAddsTheSecondFolder()
        Scan(Form.LinkLabel1, SampleFolder())
        ' b/sub can be listed but not entered, as user nobody: the file in it and the folder below
        ' it cannot be read, and are skipped.
        Dim Second As String = MakeFolder("b", 1000, 7, 9)
        ' The mode 744 gives others read but no execute permission, so nobody can list b/sub but
        ' cannot open files in it.
        chmod(Path.Combine(Second, "sub"), &O744)
        ' The scan must run on this thread, because the file user only changes for this thread.
        ' The Finally block restores uid 0 even if the scan throws.
        setfsuid(65534)
        Try
            Scan(Form.LinkLabel2, Second)
        Finally
            setfsuid(0)
        End Try
        ' Only b's 1000-byte file is added: 2 clusters and 24 bytes of slack, giving 215+2 and
        ' 979+24, and a file count of 6.
        Assert.Equal("512 Bytes|217|1,003|0|0|6|0MB", Rows()(0))
        Assert.Equal("64 KB|6|283,115|276|0|6|0MB", Rows()(7))
        Assert.True(Form.LinkLabel1.Enabled AndAlso Form.LinkLabel2.Enabled)
    End Sub

    <Fact>
    Public Sub EmptyFolderGivesRowsOfZeros()
        Scan(Form.LinkLabel1, MakeFolder("empty"))
        Assert.Equal(8, Rows().Length)
        ' The first cell, the cluster size, is left out of the check. Every other column must be
        ' zero.
        Assert.All(Rows(), Sub(Row) Assert.EndsWith("|0|0|0|0|0|0MB", Row))
    End Sub

    <Fact>
    Public Sub MissingFolderIsReportedAndTheScanEnds()
        Dim Shown As String = Nothing
        ' The dialog handler is set up before the scan, because the scan blocks inside the modal
        ' dialog until OK is clicked.
        OnDialog(Sub(Dialog)
                     Shown = Dialog.Text
                     ClickButton(Dialog, "OK")
                 End Sub)
        Scan(Form.LinkLabel1, Path.Combine(Folder, "missing"))
        Assert.Equal("Scan Error", Shown)
        Assert.Equal("Finished!", Form.ToolStripStatusLabel1.Text)
        Assert.True(Form.LinkLabel1.Enabled)
    End Sub

    <Fact>
    Public Sub RoundUpGoesToTheNextWholeNumber()
        Assert.Equal(2.0, Form.RoundUp(2))
        Assert.Equal(0.0, Form.RoundUp(0))
        ' 5000/4096 is about 1.22, which rounds up to 2. A whole number such as 2 stays as it is.
        Assert.Equal(2.0, Form.RoundUp(5000 / 4096))
        Assert.Equal(1.0, Form.RoundUp(5 / 65536))
    End Sub

    ''' <summary>
    ''' The expected line has the same numbers as the first table row, but without its file count
    ''' and MB columns.
    ''' </summary>
    Const FirstExportedRow As String = "Cluster Size: 512 Bytes    Cluster Count: 215    Wasted Space Bytes: 979    Wasted Space KB: 0    Wasted Space MB: 0"

    <Fact>
    Public Sub ExportWritesTheRowsToTheChosenFile()
        Scan(Form.LinkLabel1, SampleFolder())
        Dim Chosen As String = Path.Combine(Folder, "rows.txt")
        ' Cancelling must write nothing. The second export then types the path into the dialog's
        ' focused control and saves.
        OnDialog(Sub(Dialog) ClickButton(Dialog, "Cancel"))
        Form.ExportTotxtToolStripMenuItem.PerformClick()
        Assert.False(File.Exists(Chosen))
        OnDialog(Sub(Dialog)
                     Dialog.ActiveControl.Text = Chosen
                     ClickButton(Dialog, "Save")
                 End Sub)
        Form.ExportTotxtToolStripMenuItem.PerformClick()
        Dim Lines As String() = File.ReadAllLines(Chosen)
        Assert.Equal(8, Lines.Length)
        Assert.Equal(FirstExportedRow, Lines(0))
    End Sub

    <Fact>
    Public Sub CopyPutsTheRowsOnTheClipboard()
        Scan(Form.LinkLabel1, SampleFolder())
        Form.CopyToClipboardToolStripMenuItem.PerformClick()
        ' Empty entries are dropped, so a trailing newline does not count as a row.
        Dim Lines As String() = Clipboard.GetText().Split(New String() {vbNewLine}, StringSplitOptions.RemoveEmptyEntries)
        Assert.Equal(8, Lines.Length)
        Assert.Equal(FirstExportedRow, Lines(0))
    End Sub

    <Fact>
    Public Sub AboutShowsTheExeVersionAndOkClosesIt()
        Dim Shown As String = Nothing
        OnDialog(Sub(Dialog)
                     Shown = CType(Dialog, BASICABOUT).GetVersionNumber1.Label1.Text
                     ClickButton(Dialog, "Ok")
                 End Sub)
        Click(Form.LinkLabel3)
        ' The label must show the version taken from the form's assembly file.
        Assert.Equal("Version : " & FileVersionInfo.GetVersionInfo(GetType(MAIN_FRM).Assembly.Location).FileVersion, Shown)
    End Sub

End Class
