' Drives Form1 as a user does: each test clicks its buttons, and a timer answers the modal
' dialogs that a click opens. One class, so the tests never run at the same time.
Public Class Form1Tests
    Implements IDisposable

    Private ReadOnly startFolder As String = Environment.CurrentDirectory
    Private ReadOnly workFolder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly form As New WindowsApplication1.Form1()
    ' The most scan clicks seen on the stack at once while a prompt is open.
    Private deepestScan As Integer

    ' Under Mono, "C:\stocktake.csv" is a file of that name in the working folder.
    Public Sub New()
        Directory.CreateDirectory(workFolder)
        Environment.CurrentDirectory = workFolder
        form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
        Environment.CurrentDirectory = startFolder
        Directory.Delete(workFolder, True)
    End Sub

    ' Clicks the button and runs what the click queues; an InputBox gets the next entry and OK, a
    ' message is closed and its text returned, and so is "unanswered prompt" for an InputBox when the
    ' entries have run out.
    Private Function Click(buttonName As String, ParamArray entries() As String) As List(Of String)
        Dim seen As New List(Of String), pending As New Queue(Of String)(entries)
        Dim handled As New HashSet(Of Form), timer As New Timer With {.Interval = 20}
        AddHandler timer.Tick,
            Sub()
                Dim dialog = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Modal AndAlso Not handled.Contains(f))
                If dialog Is Nothing Then Exit Sub
                handled.Add(dialog)
                Dim input = dialog.Controls.OfType(Of TextBox)().FirstOrDefault()
                If input Is Nothing Then
                    seen.Add(dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialog))
                    dialog.Close()
                ElseIf pending.Count = 0 Then
                    seen.Add("unanswered prompt")
                    dialog.Close()
                Else
                    deepestScan = Math.Max(deepestScan, New Diagnostics.StackTrace().GetFrames().Count(Function(f) f.GetMethod().Name = "Button1_Click"))
                    input.Text = pending.Dequeue()
                    dialog.AcceptButton.PerformClick()
                End If
            End Sub
        timer.Start()
        CType(form.Controls(buttonName), Button).PerformClick()
        Application.DoEvents()
        timer.Dispose()
        Return seen
    End Function

    Private Function GridRows() As String()
        Return CType(form.Controls("DataGridView1"), DataGridView).Rows.Cast(Of DataGridViewRow)() _
            .Where(Function(r) Not r.IsNewRow) _
            .Select(Function(r) String.Join(",", r.Cells.Cast(Of DataGridViewCell)().Select(Function(c) CStr(c.Value)))) _
            .ToArray()
    End Function

    <Fact>
    Public Sub StartOpensForm1()
        Dim opened As Form = Nothing
        Dim timer As New Timer With {.Interval = 20}
        AddHandler timer.Tick,
            Sub()
                opened = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f IsNot form)
                If opened IsNot Nothing Then timer.Stop() : opened.Close()
            End Sub
        timer.Start()
        GetType(WindowsApplication1.Form1).Assembly.EntryPoint.Invoke(Nothing, {New String() {}})
        Assert.IsType(Of WindowsApplication1.Form1)(opened)
    End Sub

    <Fact>
    Public Sub ScanCountsEachCodeUntilAnEmptyEntry()
        CType(form.Controls("DataGridView1"), DataGridView).Rows.Add(Nothing, 5, Nothing) ' entered by hand, no barcode
        Assert.Empty(Click("Button1", "A", "B", "A", ""))
        Assert.Equal({",5,", "A,2,", "B,1,"}, GridRows())
        Assert.Equal(1, deepestScan)
    End Sub

    <Fact>
    Public Sub SaveWritesHeaderRowsAndTheNewRow()
        Click("Button1", "A", "B", "A", "")
        Assert.Equal({"Done! Saved to C:\stocktake.csv"}, Click("Button2"))
        Assert.Equal({"Barcode,Qty,Bay", "A,2,", "B,1,", ",,"}, File.ReadAllLines("C:\stocktake.csv"))
    End Sub

    ' A folder in the file's place denies the write, as the root of C: does a user without admin rights.
    <Fact>
    Public Sub SaveThatIsDeniedSaysSoAndKeepsTheRows()
        Directory.CreateDirectory("C:\stocktake.csv")
        Click("Button1", "A", "")
        Assert.Contains("denied", Assert.Single(Click("Button2")))
        Assert.Equal({"A,1,"}, GridRows())
    End Sub

    <Fact>
    Public Sub LoadAppendsTheSavedRows()
        Click("Button1", "A", "B", "A", "")
        Click("Button2")
        Assert.Empty(Click("Button4"))
        Assert.Equal({"A,2,", "B,1,", "A,2,", "B,1,"}, GridRows())
    End Sub

    <Fact>
    Public Sub LoadWithNoFileSaysSoAndLeavesTheGrid()
        Assert.Equal({"File Does Not Exist"}, Click("Button4"))
        Assert.Empty(GridRows())
    End Sub
End Class
