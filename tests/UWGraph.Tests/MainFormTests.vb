Imports System.Drawing
Imports System.Drawing.Imaging
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel
Imports UW_Graph

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each job of the main window, driven through its menus and buttons on a table of twelve size/weight rows.
''' </summary>
Public Class MainFormTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance of this class for each test, so every test gets a fresh MainForm
    ''' and its own temporary folder.
    ''' </summary>
    Private ReadOnly form As New MainForm()
    ''' <summary>
    ''' The random name keeps runs apart, and FullName gives an absolute path, which stays valid
    ''' after the export test changes the current directory.
    ''' </summary>
    Private ReadOnly folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
    ''' <summary>
    ''' Twelve size,weight pairs separated by spaces; OpenCsv turns each space into a line feed, and
    ''' the tests expect eleven points, one for each neighbouring pair of rows.
    ''' </summary>
    Private ReadOnly data As String = "1,0.700 2,2.141 3,4.212 4,6.863 5,10.060 6,13.779 7,18.001 8,22.712 9,27.898 10,33.548 11,39.652 12,46.202"

    ''' <summary>
    ''' Each test starts from a shown form; the start test reads its image without doing anything
    ''' first.
    ''' </summary>
    Public Sub New()
        form.Show()
    End Sub

    ''' <summary>
    ''' The form goes first; the recursive delete then removes everything a test wrote to the
    ''' folder, such as data.csv, data.xls, Book1.xls and graph.gif.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
        Directory.Delete(folder, True)
    End Sub

    ''' <summary>
    ''' Writes the text as one line per pair and opens it through the CSV menu, then returns how
    ''' many message boxes Dialogs closed. The click must happen inside the Using, because its modal
    ''' dialog blocks until the timer answers it. Messages is read before Dispose stops the timer.
    ''' </summary>
    Private Function OpenCsv(text As String) As Integer
        Dim file As String = Path.Combine(folder, "data.csv")
        IO.File.WriteAllText(file, text.Replace(" ", vbLf) & vbLf)
        Using answer As New Dialogs(file)
            form.CSVファイルCToolStripMenuItem.PerformClick()
            Return answer.Messages
        End Using
    End Function

    ''' <summary>
    ''' The constants go in the order m, c, a, w into TextBox1 to TextBox4, and the range of points
    ''' goes into TextBox5 and TextBox6.
    ''' </summary>
    Private Sub SetConstants(m As String, c As String, a As String, w As String, first As String, last As String)
        form.TextBox1.Text = m
        form.TextBox2.Text = c
        form.TextBox3.Text = a
        form.TextBox4.Text = w
        form.TextBox5.Text = first
        form.TextBox6.Text = last
    End Sub

    ''' <summary>
    ''' Counts exact ARGB matches over the whole image. Colors are compared through ToArgb because
    ''' Color equality also compares names. In these tests blue marks data points and red marks
    ''' curves.
    ''' </summary>
    Private Function Pixels(color As Color) As Integer
        Dim image As Bitmap = form.pcbox1.Image
        Dim count As Integer = 0
        For x As Integer = 0 To image.Width - 1
            For y As Integer = 0 To image.Height - 1
                If image.GetPixel(x, y).ToArgb() = color.ToArgb() Then count += 1
            Next
        Next
        Return count
    End Function

    ''' <summary>
    ''' Same order as the expected arrays: x_min, x_max, y_min, y_max.
    ''' </summary>
    Private Function Axes() As Double()
        Return {form.x_min, form.x_max, form.y_min, form.y_max}
    End Function

    <Fact>
    Public Sub StartShowsEmptyLogLogAxes()
        Assert.Equal({0.001, 100, 0.001, 1000}, Axes())
        Dim image As Bitmap = form.pcbox1.Image
        ' The w axis runs 45 pixels above the bottom, give or take a pixel of rounding.
        Assert.Contains(Color.Black.ToArgb(), Enumerable.Range(image.Height - 47, 5).Select(Function(y) image.GetPixel(image.Width \ 2, y).ToArgb()))
        Assert.Equal(0, Pixels(Color.Blue) + Pixels(Color.Red))
    End Sub

    <Fact>
    Public Sub OpeningACsvPlotsOnePointPerPairOfRowsAndRescalesTheAxes()
        ' Zero means no message box came up while reading this file.
        Assert.Equal(0, OpenCsv(data))
        Assert.Equal("11", form.Label12.Text)
        ' The first point comes from rows 1 and 2: W = (2.141-0.7)/ln(2.141/0.7) ≈ 1.441/1.118 ≈
        ' 1.289, and U = ln(...)²/1.441 ≈ 0.867, checked to nine decimals.
        Assert.Equal((2.141 - 0.7) / Math.Log(2.141 / 0.7), form.W_index(0), 9)
        Assert.Equal(Math.Log(2.141 / 0.7) ^ 2 / (2.141 - 0.7), form.U_index(0), 9)
        ' After this file the axes rescale from the start values to x 1–1000 and y 0.001–1.
        Assert.Equal({1.0, 1000, 0.001, 1}, Axes())
        Assert.NotEqual(0, Pixels(Color.Blue))
    End Sub

    <Fact>
    Public Sub ACsvThatCannotBeComputedIsReportedAndPlotsNothing()
        ' A leading text row makes the data uncomputable; two message boxes are counted, Label12
        ' shows 0 and no point is drawn.
        Assert.Equal(2, OpenCsv("size,weight " & data))
        Assert.Equal("0", form.Label12.Text)
        Assert.Equal(0, Pixels(Color.Blue))
    End Sub

    <Fact>
    Public Sub DrawShowsTheCurveAndTheResidualOverTheRange()
        OpenCsv(data)
        SetConstants("2", "1.4", "1.0", "80", "4", "9")
        form.Button1.PerformClick()
        ' Label7 shows the residual over points 4 to 9, rounded to four decimals.
        Assert.Equal("0.0301", form.Label7.Text)
        Assert.NotEqual(0, Pixels(Color.Red))
    End Sub

    <Fact>
    Public Sub DrawTakesAStartAfterTheEndAsOneAndAnEmptyEndAsTheLastPoint()
        OpenCsv(data)
        SetConstants("2", "1.4", "1.0", "80", "5", "3")
        form.Button1.PerformClick()
        ' A start of 5 after an end of 3 is reset to 1, and the end is kept.
        Assert.Equal({"1", "3"}, {form.TextBox5.Text, form.TextBox6.Text})
        form.TextBox6.Text = ""
        form.Button1.PerformClick()
        ' An empty end becomes 11, the number of the last point.
        Assert.Equal({"1", "11"}, {form.TextBox5.Text, form.TextBox6.Text})
    End Sub

    <Fact>
    Public Sub DrawBeforeAnyFileDrawsTheCurveOnly()
        SetConstants("2", "1.4", "1.0", "80", "1", "")
        form.Button1.PerformClick()
        ' With no points the residual is 0, yet the curve is still drawn in red.
        Assert.Equal("0", form.Label7.Text)
        Assert.NotEqual(0, Pixels(Color.Red))
    End Sub

    <Fact>
    Public Sub AutoDrawFitsTheConstantsByGridSearch()
        OpenCsv(data)
        form.自動描写ToolStripMenuItem.PerformClick()
        ' The grid search settles on m=1, c=1.55, a=1.25, w=1000. Those are the constants that
        ' AddCurve commits below, which gives the same 0.0002.
        Assert.Equal({"1", "1.55", "1.25", "1000"}, {form.TextBox1.Text, form.TextBox2.Text, form.TextBox3.Text, form.TextBox4.Text})
        Assert.Equal("0.0002", form.Label7.Text)
    End Sub

    <Fact>
    Public Sub AddCurveShowsTheResidualOfTheConstantsItCommits()
        OpenCsv(data)
        SetConstants("1", "1.55", "1.25", "1000", "1", "")
        form.Button1.PerformClick()
        form.追加描写AToolStripMenuItem.PerformClick()
        Assert.Equal("0.0002", form.Label7.Text)
        ' Label10 counts stages; it starts at 1, as the erase test shows, and committing moves it
        ' to 2.
        Assert.Equal("2", form.Label10.Text)
        ' Eleven stages are kept: from then on 曲線追加 draws the eleventh anew.
        For stage As Integer = 2 To 12
            ' Eleven more clicks; Label10 stays at 11 once the limit is reached.
            form.追加描写AToolStripMenuItem.PerformClick()
        Next
        Assert.Equal("11", form.Label10.Text)
    End Sub

    <Fact>
    Public Sub EraseRemovesTheCurvesAndKeepsThePoints()
        OpenCsv(data)
        SetConstants("2", "1.4", "1.0", "80", "4", "9")
        form.Button1.PerformClick()
        form.追加描写AToolStripMenuItem.PerformClick()
        Assert.NotEqual(0, Pixels(Color.Red))
        form.消去CToolStripMenuItem.PerformClick()
        Assert.Equal("1", form.Label10.Text)
        ' Erasing sets the stage back to 1 and form.line back to 0.
        Assert.Equal(0, form.line)
        Assert.Equal(0, Pixels(Color.Red))
        Assert.NotEqual(0, Pixels(Color.Blue))
    End Sub

    <Fact>
    Public Sub ZoomRescalesTheAxesToTheChosenPointsAndBackRestoresThem()
        OpenCsv(data)
        form.TextBox7.Text = "2"
        form.TextBox8.Text = "6"
        form.Button2.PerformClick()
        ' Zooming on points 2 to 6 lifts y_min from 0.001 to 0.01 and leaves the other bounds
        ' unchanged.
        Assert.Equal({1.0, 1000, 0.01, 1}, Axes())
        Dim zoomed As Integer = Pixels(Color.Blue)
        form.Button3.PerformClick()
        Assert.Equal({1.0, 1000, 0.001, 1}, Axes())
        ' Each point is the same blue circle, so points 2 to 6 take five elevenths of the blue of all eleven.
        Dim all As Integer = Pixels(Color.Blue)
        Assert.Equal(all * 5, zoomed * 11)
        ' An empty start means the first point, and an empty or too large end the last.
        For Each last As String In {"", "20"}
            form.TextBox7.Text = ""
            form.TextBox8.Text = last
            form.Button2.PerformClick()
            ' A full range gives the same axes and the same blue count as right after opening.
            Assert.Equal({1.0, 1000, 0.001, 1}, Axes())
            Assert.Equal(all, Pixels(Color.Blue))
        Next
    End Sub

    <Fact>
    Public Sub OpeningAnExcelFileGivesTheSamePointsAsTheCsv()
        Dim file As String = Path.Combine(folder, "data.xls")
        Dim book As New HSSFWorkbook()
        Dim sheet As ISheet = book.CreateSheet("Sheet1")
        ' Only A1 holds a header; each pair goes in columns A and B from row 2 on, because
        ' LastRowNum+1 appends after the last row (0+1 = 1 for the first pair).
        sheet.CreateRow(0).CreateCell(0).SetCellValue("size")
        For Each pair As String In data.Split(" "c)
            Dim row As IRow = sheet.CreateRow(sheet.LastRowNum + 1)
            ' Val always reads '.' as the decimal point, whatever the culture.
            row.CreateCell(0).SetCellValue(Val(pair.Split(","c)(0)))
            row.CreateCell(1).SetCellValue(Val(pair.Split(","c)(1)))
        Next
        Using stream As New FileStream(file, FileMode.Create)
            book.Write(stream)
        End Using
        Using answer As New Dialogs(file)
            ' The menu reads the file through the late-bound Excel application, whose
            ' Workbooks.Open loads it with NPOI's HSSFWorkbook.
            form.ExcelファイルEToolStripMenuItem.PerformClick()
            Assert.Equal(0, answer.Messages)
        End Using
        Assert.Equal("11", form.Label12.Text)
        ' Only the first eleven entries are compared, as they hold the points. Reopening the CSV
        ' on the same form then overwrites these arrays and the axes.
        Dim excel As Double()() = {form.W_index.Take(11).ToArray(), form.U_index.Take(11).ToArray(), Axes()}
        OpenCsv(data)
        Assert.Equal({form.W_index.Take(11).ToArray(), form.U_index.Take(11).ToArray(), Axes()}, excel)
    End Sub

    <Fact>
    Public Sub ResultsExportThePointsAndEachStagesConstantsToExcel()
        OpenCsv(data)
        SetConstants("2", "1.4", "1.0", "80", "4", "9")
        form.Button1.PerformClick()
        ' Stage 1 commits m=2, c=1.4, a=1.0, w=80; the next draw shows the grid-search constants
        ' as the current, uncommitted stage.
        form.追加描写AToolStripMenuItem.PerformClick()
        SetConstants("1", "1.55", "1.25", "1000", "1", "")
        form.Button1.PerformClick()
        Dim current As String = Environment.CurrentDirectory
        ' On Quit the Excel application writes Book1.xls to the current directory, so the
        ' directory points at the temporary folder during the export. The Finally block restores
        ' it for later tests.
        Environment.CurrentDirectory = folder
        Try
            form.計算結果FToolStripMenuItem.PerformClick()
        Finally
            Environment.CurrentDirectory = current
        End Try
        Dim sheet As ISheet
        Using stream As New FileStream(Path.Combine(folder, "Book1.xls"), FileMode.Open)
            sheet = New HSSFWorkbook(stream).GetSheet("Sheet1")
        End Using
        ' Reads numbers by 1-based row and column. For example, numbers(12, 1, 3) reads row index
        ' 11, cells 0 to 2.
        Dim numbers = Function(row As Integer, first As Integer, last As Integer) Enumerable.Range(first, last - first + 1).Select(Function(col) sheet.GetRow(row - 1).GetCell(col - 1).NumericCellValue)
        ' The header sits in row 1, columns B to G, because GetCell(col) with col 1 to 6 is
        ' zero-based.
        Assert.Equal({"w", "u", "A", "c", "W", "m"}, Enumerable.Range(1, 6).Select(Function(col) sheet.GetRow(0).GetCell(col).StringCellValue))
        ' Row 12 holds point 11 with its W and U, so point n is in row n+1.
        Assert.Equal({11, form.W_index(10), form.U_index(10)}, numbers(12, 1, 3))
        ' Row 10 holds the committed stage's A, c, W, m, and row 12 holds the current stage's
        ' constants.
        Assert.Equal({1, 1.4, 80, 2}, numbers(10, 4, 7))
        Assert.Equal({1.25, 1.55, 1000, 1}, numbers(12, 4, 7))
    End Sub

    <Fact>
    Public Sub SaveWritesTheGraphAsAGif()
        OpenCsv(data)
        Dim file As String = Path.Combine(folder, "graph.gif")
        ' The save dialog is answered with the .gif path.
        Using New Dialogs(file)
            form.グラフの保存SToolStripMenuItem.PerformClick()
        End Using
        Using image As Image = Image.FromFile(file)
            Assert.Equal(ImageFormat.Gif, image.RawFormat)
            Assert.Equal(form.pcbox1.Image.Size, image.Size)
        End Using
    End Sub

    <Fact>
    Public Sub ResizingRedrawsAxesPointsAndCurves()
        OpenCsv(data)
        SetConstants("2", "1.4", "1.0", "80", "4", "9")
        form.Button1.PerformClick()
        form.Size = New Size(form.Width + 200, form.Height + 100)
        ' After the resize the image is rebuilt at the picture box's new size, with points and
        ' curves redrawn.
        Assert.Equal(form.pcbox1.Size, form.pcbox1.Image.Size)
        Assert.NotEqual(0, Pixels(Color.Blue))
        Assert.NotEqual(0, Pixels(Color.Red))
    End Sub
End Class

Public Class ProgramTests
    Private Shared Function Run(command As String, arguments As String) As String
        ' The output is read to the end before WaitForExit so that a full pipe cannot block the
        ' tool; Trim drops the trailing newline.
        Using tool As Process = Process.Start(New ProcessStartInfo(command, arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Dim output As String = tool.StandardOutput.ReadToEnd()
            tool.WaitForExit()
            Return output.Trim()
        End Using
    End Function

    Private Shared Function Windows() As String()
        ' The name pattern is anchored, so only windows titled exactly "u-w Diagram" match. An
        ' empty result gives an empty array.
        Return Run("xdotool", "search --onlyvisible --name ""^u-w Diagram$""").Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
    End Function

    <Fact>
    Public Sub QuitFromTheFileMenuEndsTheProgram()
        ' The forms of the other tests may still be on the display: the program's window is the new one.
        Dim others As String() = Windows()
        Using program As Process = Process.Start(New ProcessStartInfo("mono", Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "UWGraph.exe")) With {.UseShellExecute = False})
            Try
                Dim window As String = Nothing
                ' This waits up to 100 × 300 ms, about 30 seconds, for the new window to appear.
                For wait As Integer = 1 To 100
                    window = Windows().Except(others).FirstOrDefault()
                    If window IsNot Nothing Then Exit For
                    Threading.Thread.Sleep(300)
                Next
                Assert.NotNull(window)
                ' A keyboard user's way: Alt+F opens ファイル(&F), X picks 終了(&X); the window may still be settling at first.
                For attempt As Integer = 1 To 5
                    If program.HasExited Then Exit For
                    Run("xdotool", "windowfocus --sync " & window & " key alt+f sleep 0.5 key x")
                    ' Each attempt allows two seconds for the exit; there are five attempts at
                    ' most.
                    program.WaitForExit(2000)
                Next
                Assert.True(program.HasExited)
                Assert.Equal(0, program.ExitCode)
            Finally
                ' The process is killed if it is still running, so it never outlives the test.
                If Not program.HasExited Then program.Kill()
            End Try
        End Using
    End Sub
End Class
