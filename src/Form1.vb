''' <summary>
''' Runs a stocktake from a single grid: each scan adds a barcode row or raises its count. The grid
''' can be written to a fixed CSV path and read back from it. Scanning starts from the first button
''' and keeps reprompting itself until an empty entry is given. Export writes every grid row as
''' delimiter-joined text, and import splits each line back into cells, so both depend on the grid's
''' column order of code, quantity and a third column.
''' </summary>
Public Class Form1

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Dim scanString As String, addLine As Integer
        scanString = InputBox("Scan code:")

        If scanString = "" Then
            Exit Sub
        End If

        ' Acts as a flag: 1 means no row matched the scan yet, and 2 means at least one row was
        ' incremented.
        addLine = 1

        For Each row As DataGridViewRow In DataGridView1.Rows
            If Not row.IsNewRow Then
                ' The null-conditional keeps empty cells from throwing. Every matching row is
                ' incremented, so scanning "A" twice gives one row "A" with quantity 2.
                If row.Cells(0).Value?.ToString = scanString Then
                    row.Cells(1).Value += 1
                    addLine = 2
                End If
            End If
        Next

        If addLine = 1 Then
            DataGridView1.Rows.Add(scanString, 1, Nothing)
        End If

        ' Reopens the prompt after every scan, once this click has returned, so scanning continues
        ' until an empty entry or Cancel ends it at the check above.
        BeginInvoke(New MethodInvoker(AddressOf Button1.PerformClick))

    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Try
            ' Only access-denied errors are caught here. Any other write failure propagates out of
            ' the click.
            subExportDGVToCSV("C:\stocktake.csv", Me.DataGridView1, True, ",")
        Catch ex As UnauthorizedAccessException
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub subExportDGVToCSV(ByVal strExportFileName As String, _
        ByVal DataGridView As System.Windows.Forms.DataGridView, _
        Optional ByVal blnWriteColumnHeaderNames As Boolean = False, _
        Optional ByVal strDelimiterType As String = ",")

        Dim objStreamWriter As IO.StreamWriter = IO.File.CreateText(strExportFileName)
        Dim intColIndex As Integer
        Dim intRowIndex As Integer
        Dim strTextOutput As String
        Dim intRowCount As Integer
        Dim intColumnCount As Integer

        ' Both counts are reduced by one because the loops below run from 0 up to and including
        ' them.
        intRowCount = DataGridView.Rows.Count - 1
        intColumnCount = DataGridView.Columns.Count - 1
        strTextOutput = ""

        If blnWriteColumnHeaderNames = True Then
            For intColIndex = 0 To intColumnCount
                ' The delimiter is removed from each name so it cannot split a field. The last
                ' column gets no trailing delimiter, so three columns give "a,b,c".
                strTextOutput += Replace(DataGridView.Columns(intColIndex).Name, strDelimiterType, "") & IIf(intColIndex < intColumnCount, strDelimiterType, "")
            Next
            objStreamWriter.WriteLine(strTextOutput)
        End If

        For intRowIndex = 0 To intRowCount
            strTextOutput = ""
            For intColIndex = 0 To intColumnCount
                ' Cell values go through the same stripping and joining as the header names.
                strTextOutput += Replace(DataGridView.Rows(intRowIndex).Cells(intColIndex).Value, strDelimiterType, "") & IIf(intColIndex < intColumnCount, strDelimiterType, "")
            Next
            objStreamWriter.WriteLine(strTextOutput)
        Next
        objStreamWriter.Close()
        MsgBox("Done! Saved to C:\stocktake.csv")
    End Sub

    Private Sub Form1_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        End
    End Sub

    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click

        Dim csvPath As String = "C:\stocktake.csv", rowData() As String, rowString As String = ""
        Dim re As IO.StreamReader

        If IO.File.Exists(csvPath) Then
            re = New IO.StreamReader(csvPath)

            Do While re.Peek() <> -1
                rowString = re.ReadLine()
                ' Skips the header line and lines of three empty fields.
                If rowString <> "Barcode,Qty,Bay" And rowString <> ",," Then
                    rowData = Split(rowString, ",")
                    ' The split array fills the cells from left to right, one field per column.
                    DataGridView1.Rows.Add(rowData)
                End If
            Loop

            re.Close()
        Else

            MsgBox("File Does Not Exist")

        End If

    End Sub

    Private Sub DataGridView1_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

End Class
