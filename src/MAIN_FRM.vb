' Measures how much disk space a folder's files would waste at each of eight cluster sizes. A scan
' walks the folder named in TextBox1 through recursivesearch.GetFiles, stores each readable file's
' length in FileSizes and counts it in TotalFiles. CalcCLS then turns those lengths into one
' ListView row per ClusterSizes entry. Scan Now starts from empty, while Append Scan adds to the
' lengths already held, so repeated appends accumulate. The rows can be copied or saved as text,
' and on version 6 and later the form extends the desktop glass frame over AeroPanel, which also
' serves as a drag handle.
Option Compare Text

Imports System.IO
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Drawing.SystemIcons
Imports System.IO.Path
Imports System.Collections.ObjectModel

Public Class MAIN_FRM

    'Variables
    Dim PanelGraphics As Drawing.Graphics
    ''' <summary>
    ''' Set once in Load; when False the dwmapi.dll functions are never called.
    ''' </summary>
    Dim IsVistaSystem As Boolean
    ''' <summary>
    ''' Client coordinates of the last press on the form or AeroPanel; the move handlers shift the
    ''' window by the distance from this point.
    ''' </summary>
    Dim PointOfBeginDrag As Point
    Dim DWMFrame As SolidBrush
    ''' <summary>
    ''' Passed to DwmExtendFrameIntoClientArea; Paint sets only Top, to AeroPanel's height.
    ''' </summary>
    Dim inset As Margins
    ''' <summary>
    ''' Tick count before which the scan status text is not refreshed; both scans share it.
    ''' </summary>
    Dim SizeUpdateTicker As Long
    ''' <summary>
    ''' Each entry is "bytes|label": CalcCLS reads the number before the bar as the cluster size and
    ''' shows the text after it, giving one row per entry.
    ''' </summary>
    Dim ClusterSizes() As String
    ''' <summary>
    ''' Lengths of every file read since the last Scan Now, appended scans included; CalcCLS only
    ''' reads it.
    ''' </summary>
    Private FileSizes As New Collection(Of Long)
    ''' <summary>
    ''' After each scan this equals FileSizes.Count, since both scans count a file only after its
    ''' length is stored.
    ''' </summary>
    Dim TotalFiles As Long

    <System.Runtime.InteropServices.DllImport("dwmapi.dll", CharSet:=CharSet.Auto)> _
    Public Shared Sub DwmExtendFrameIntoClientArea(ByVal hWnd As IntPtr, ByRef pMargins As Margins)
    End Sub

    <System.Runtime.InteropServices.DllImport("dwmapi.dll", CharSet:=CharSet.Auto)> _
    Public Shared Sub DwmIsCompositionEnabled(ByRef CompositionEnabled As Boolean)
    End Sub

    Function IsVistaSys() As Boolean

        'Fuzzy logic to determine whether or not we're on Vista
        Dim MajorVersion As String


        ' The major version is the part of the version string before the first ".", so 10.0 and
        ' 6.1 are both Vista or later. CInt throws if that part is not a number.
        MajorVersion = Split(My.Computer.Info.OSVersion, ".")(0)
        Dim i As Integer
        i = CInt(MajorVersion)

        ' For example, a version string starting "5.1" gives 5 and returns False.
        If i >= 6 Then
            'Is Vista
            Return True
        Else
            'Is XP
            Return False
        End If

    End Function


    ''' <summary>
    ''' Moving by the offset from the press point keeps the grabbed point under the cursor, because
    ''' e.X and e.Y are relative to the form that has just moved.
    ''' </summary>
    Private Sub MAIN_FRM_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove

        'Used for moving the window around
        If e.Button = Windows.Forms.MouseButtons.Left Then Me.Left += (e.X - PointOfBeginDrag.X) : Me.Top += (e.Y - PointOfBeginDrag.Y)

    End Sub

    ''' <summary>
    ''' Records the press in AeroPanel coordinates, which AeroPanel_MouseMove measures against, so
    ''' dragging the panel moves the window too.
    ''' </summary>
    Private Sub AeroPanel_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles AeroPanel.MouseDown

        PointOfBeginDrag.X = e.X
        PointOfBeginDrag.Y = e.Y

    End Sub

    Private Sub AeroPanel_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles AeroPanel.MouseMove
        'Used for moving the window around
        If e.Button = Windows.Forms.MouseButtons.Left Then Me.Left += (e.X - PointOfBeginDrag.X) : Me.Top += (e.Y - PointOfBeginDrag.Y)

    End Sub

    Private Sub MAIN_FRM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Me.ListView1.AutoResizeColumns(System.Windows.Forms.ColumnHeaderAutoResizeStyle.HeaderSize)

        ' Created here before the first Paint, because AeroPanel_Paint disposes the previous
        ' Graphics before making a new one.
        PanelGraphics = Me.AeroPanel.CreateGraphics
        IsVistaSystem = IsVistaSys()
        ClusterSizes = New String() {"512|512 Bytes", "1024|1 KB", "2048|2 KB", "4096|4 KB", "8192|8 KB", "16384|16 KB", "32768|32 KB", "65536|64 KB"}

    End Sub

    Private Sub MAIN_FRM_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown

        'Used for dragging and moving the window
        PointOfBeginDrag.X = e.X
        PointOfBeginDrag.Y = e.Y

    End Sub

    Private Sub AeroPanel_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles AeroPanel.Paint

        ' Extends the frame down from the top edge by the panel's height, with no extension on the
        ' other sides.
        inset.Top = Me.AeroPanel.Height
        inset.Left = 0
        inset.Right = 0
        inset.Bottom = 0

        Dim CompositionEnabled As Boolean = False

        ' dwmapi.dll is only called on version 6 and later. Otherwise CompositionEnabled stays False
        ' and the panel falls back to the system control colour.
        If IsVistaSystem = True Then DwmIsCompositionEnabled(CompositionEnabled)

        If CompositionEnabled = True Then

            If IsVistaSystem = True Then DwmExtendFrameIntoClientArea(Me.Handle, inset)

        Else

            Me.AeroPanel.BackColor = System.Drawing.SystemColors.Control

        End If

        PanelGraphics.Dispose()
        PanelGraphics = Me.AeroPanel.CreateGraphics
        ' Black when composition is on so the glass extended over the panel shows through;
        ' otherwise the panel is painted in the control colour.
        DWMFrame = If(CompositionEnabled, Brushes.Black, SystemBrushes.Control)
        PanelGraphics.FillRectangle(DWMFrame, New Rectangle(0, 0, Me.Width, Me.Height))


    End Sub

    ''' <summary>
    ''' Rounds up: a number whose text holds a "." has a fraction, and becomes its whole part + 1,
    ''' so 2.5 becomes 3 and 7.62939453125E-05 becomes 1. A whole number has no "." and is returned
    ''' unchanged. If an error occurs, a message is shown and 0 is returned.
    ''' </summary>
    Public Function RoundUp(ByVal InputVal As Double) As Double

        Try
            Dim DecPos As Long = InStr(1, InputVal, ".", vbTextCompare)
            If DecPos > 0 Then
                ' For a 1000-byte file at 512-byte clusters, 1000/512 = 1.953125, so Int gives 1
                ' and the result is 2.
                RoundUp = Int(InputVal) + 1 'Value before dec + 1
            Else
                ' 1024/512 = 2 has no "." and stays 2; a 0-byte file gives 0 clusters.
                RoundUp = InputVal 'No Dec, safe to round
            End If
        Catch ex As Exception
            MsgBox(Err.Description, vbOKOnly, "RoundUp Error")
        End Try
    End Function

    ''' <summary>
    ''' Scan Now: clears the rows and stored lengths, then rebuilds them from the folder. Both scan
    ''' links stay disabled until CalcCLS re-enables them at its end, so clicks let through by
    ''' DoEvents cannot start a second scan.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked

        ListView1.Items.Clear()
        Me.FileSizes.Clear()
        Me.TotalFiles = 0
        My.Application.DoEvents()


        Me.ToolStripStatusLabel1.Text = "Scanning!"
        Me.LinkLabel1.Enabled = False
        Me.LinkLabel2.Enabled = False
        My.Application.DoEvents()
        My.Application.DoEvents()

        Dim FoundFileInfo As IO.FileInfo
        Dim ex As Exception
        Dim FileNames As New Collection(Of String)


        For Each foundFile As String In recursivesearch.GetFiles(Me.TextBox1.Text)

            ' A file whose length cannot be read is skipped and left out of both FileSizes and
            ' TotalFiles.
            Try
                'Read the file to get the file size
                FoundFileInfo = New IO.FileInfo(foundFile)
                Me.FileSizes.Add(FoundFileInfo.Length)
            Catch ex
                Continue For
            End Try

            Me.TotalFiles = Me.TotalFiles + 1

            ' Redrawing the label and pumping messages on every file would slow a large scan, so
            ' the status changes at most once per 200 ticks.
            If SizeUpdateTicker < My.Computer.Clock.TickCount Then
                'Only update the sizing every 200ms
                SizeUpdateTicker = My.Computer.Clock.TickCount + 200
                ToolStripStatusLabel1.Text = Me.TotalFiles & " files processed..."
                My.Application.DoEvents()
            End If

        Next

        My.Application.DoEvents()

        CalcCLS()

        My.Application.DoEvents()

        ' The copy/export menu link is enabled only here, after a Scan Now.
        Me.LinkLabel6.Enabled = True

    End Sub

    ''' <summary>
    ''' For each cluster size, sums the stored lengths, adds RoundUp(length / size) clusters per
    ''' file, and derives allocated = size × clusters and wasted = allocated − total. Rows are only
    ''' appended, so callers clear ListView1 first. Ends by re-enabling both scan links.
    ''' </summary>
    Public Function CalcCLS() As Boolean

        Dim thelist As String()

        ToolStripStatusLabel1.Text = "Calculating..."
        My.Application.DoEvents()

        For Each VData As String In ClusterSizes

            Dim ClusterSize As Long

            thelist = Split(VData, "|")

            ClusterSize = CLng(thelist(0))

            Dim TotalSize1 As Long
            Dim ClusterCount, WastedBytes, AllocatedBytes As Long
            Dim WastedKB, WastedMB As Int32
            Dim AveSize As Int32
            Dim AveSizeMB As Int32
            Dim PrefBytes As String

            PrefBytes = thelist(1)

            TotalSize1 = 0
            ClusterCount = 0
            WastedBytes = 0
            AllocatedBytes = 0
            WastedKB = 0
            WastedMB = 0

            AveSize = 0
            AveSizeMB = 0

            ' Files of 1000 and 1024 bytes at 512 give 2 + 2 = 4 clusters, 2048 allocated and 24
            ' wasted; at 4096 they give 1 + 1 = 2 clusters, 8192 allocated and 6168 wasted.
            For Each FS As Long In Me.FileSizes
                TotalSize1 = TotalSize1 + FS

                ClusterCount = ClusterCount + RoundUp(FS / ClusterSize)

            Next

            ' With no files the average stays 0 and the division by the count is skipped.
            If Me.FileSizes.Count > 0 Then
                AveSize = TotalSize1 \ Me.FileSizes.Count
            End If

            AllocatedBytes = ClusterSize * ClusterCount

            WastedBytes = AllocatedBytes - TotalSize1
            ' Integer division truncates, so 6168 wasted bytes show as 6 KB and anything under 1
            ' MB as 0 MB.
            WastedKB = WastedBytes \ 1024
            WastedMB = WastedBytes \ 1024 \ 1024
            AveSizeMB = AveSize \ 1024 \ 1024

            Dim LVI As New ListViewItem

            LVI.Text = PrefBytes
            ' Column order: size label, cluster count, wasted bytes, KB, MB, file count, average
            ' size; the copy and export handlers read subitems 1 to 4 by position.
            LVI.SubItems.Add(FormatNumber(ClusterCount, 0, TriState.True, TriState.True, TriState.True))
            LVI.SubItems.Add(FormatNumber(WastedBytes, 0, TriState.True, TriState.True, TriState.True))
            LVI.SubItems.Add(FormatNumber(WastedKB, 0, TriState.True, TriState.True, TriState.True))
            LVI.SubItems.Add(FormatNumber(WastedMB, 0, TriState.True, TriState.True, TriState.True))
            ' Files counted by Scan Now and by any Append Scan after it.
            LVI.SubItems.Add(FormatNumber(Me.TotalFiles, 0, TriState.True, TriState.True, TriState.True))
            LVI.SubItems.Add(FormatNumber(AveSizeMB, 0, TriState.True, TriState.True, TriState.True) & "MB")
            ListView1.Items.Add(LVI)

        Next

        My.Application.DoEvents()
        ToolStripStatusLabel1.Text = "Finished!"
        My.Application.DoEvents()
        Me.LinkLabel1.Enabled = True
        Me.LinkLabel2.Enabled = True

        My.Application.DoEvents()

        Me.ListView1.AutoResizeColumns(System.Windows.Forms.ColumnHeaderAutoResizeStyle.HeaderSize)


    End Function

    ''' <summary>
    ''' Append Scan: keeps FileSizes and TotalFiles, adds the lengths found in the folder now in
    ''' TextBox1 and recalculates every row from the combined list. Scanning the same folder twice
    ''' counts its files twice.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        ListView1.Items.Clear()
        My.Application.DoEvents()
        Me.ToolStripStatusLabel1.Text = "Scanning!"
        Me.LinkLabel1.Enabled = False
        Me.LinkLabel2.Enabled = False
        My.Application.DoEvents()

        Dim FilesSoFar As Long
        ' Counting resumes from the lengths already held, so the status text and TotalFiles
        ' include earlier scans.
        FilesSoFar = Me.FileSizes.Count
        My.Application.DoEvents()

        For Each foundFile As String In recursivesearch.GetFiles(Me.TextBox1.Text)

            Try
                Me.FileSizes.Add(My.Computer.FileSystem.GetFileInfo(foundFile).Length)
            Catch ex As Exception
                Continue For
            End Try

            FilesSoFar = FilesSoFar + 1

            If SizeUpdateTicker < My.Computer.Clock.TickCount Then
                'Only update the sizing every 200ms
                SizeUpdateTicker = My.Computer.Clock.TickCount + 200
                ToolStripStatusLabel1.Text = FilesSoFar & " files processed..."
                My.Application.DoEvents()
            End If

        Next

        Me.TotalFiles = FilesSoFar
        My.Application.DoEvents()

        CalcCLS()

    End Sub

    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call LinkLabel1_LinkClicked(sender, e)
    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim fldDlog As New Windows.Forms.FolderBrowserDialog
        fldDlog.Description = "Select folder of files to scan"
        Dim result As System.Windows.Forms.DialogResult = fldDlog.ShowDialog()

        If result = System.Windows.Forms.DialogResult.OK Then
            ' Only an OK result changes the folder; cancelling keeps the previous path.
            Me.TextBox1.Text = fldDlog.SelectedPath
        End If

    End Sub

    Private Sub MAIN_FRM_ResizeEnd(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        My.Application.DoEvents()
    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        BASICABOUT.ShowDialog()
    End Sub

    Private Sub LinkLabel6_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel6.LinkClicked
        Me.ContextMenuStrip1.Show(Me.LinkLabel6, New System.Drawing.Point(0, 0))
    End Sub

    Private Sub CopyToClipboardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToClipboardToolStripMenuItem.Click

        Dim VarString As String
        VarString = ""
        ' One line per row with the first five columns only; file count and average size are left
        ' out.
        For Each LSTV1Row As ListViewItem In ListView1.Items

            VarString = VarString & "Cluster Size: " & LSTV1Row.Text & "    "
            VarString = VarString & "Cluster Count: " & LSTV1Row.SubItems(1).Text & "    "
            VarString = VarString & "Wasted Space Bytes: " & LSTV1Row.SubItems(2).Text & "    "
            VarString = VarString & "Wasted Space KB: " & LSTV1Row.SubItems(3).Text & "    "
            VarString = VarString & "Wasted Space MB: " & LSTV1Row.SubItems(4).Text & vbNewLine

        Next

        Clipboard.SetText(VarString, TextDataFormat.Text)

    End Sub

    Private Sub ExportTotxtToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportTotxtToolStripMenuItem.Click

        Dim VarString As String
        VarString = ""
        ' Builds the same text as the clipboard copy.
        For Each LSTV1Row As ListViewItem In ListView1.Items

            VarString = VarString & "Cluster Size: " & LSTV1Row.Text & "    "
            VarString = VarString & "Cluster Count: " & LSTV1Row.SubItems(1).Text & "    "
            VarString = VarString & "Wasted Space Bytes: " & LSTV1Row.SubItems(2).Text & "    "
            VarString = VarString & "Wasted Space KB: " & LSTV1Row.SubItems(3).Text & "    "
            VarString = VarString & "Wasted Space MB: " & LSTV1Row.SubItems(4).Text & vbNewLine

        Next

        Dim saveFileDialog1 As New SaveFileDialog

        If saveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

            ' False overwrites any existing file; cancelling the dialog writes nothing.
            My.Computer.FileSystem.WriteAllText(saveFileDialog1.FileName, VarString, False)

        End If


    End Sub

    ''' <summary>
    ''' Passed ByRef to dwmapi.dll, so the fields must stay in this order, matching the native
    ''' MARGINS layout of left, right, top and bottom widths.
    ''' </summary>
    Public Structure Margins
        Public Left As Integer
        Public Right As Integer
        Public Top As Integer
        Public Bottom As Integer
    End Structure
End Class
