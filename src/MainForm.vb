' Loads pairs of W and U values from an Excel sheet or a CSV file into W_index and U_index, plots
' them on a log-log graph in pcbox1 through figure1 and Graph, and lets the user fit curves given
' by four constants A, c, W and m in stages. Each handler that changes the view follows the same
' order: set the axis limits, rebuild g1 with MainForm_Load or a new Graph, draw the base with
' GraphBase, plot the points, then redraw the stored stages from consts rows 0 through line. ret
' records that an open dialog was confirmed and gates each use of the loaded arrays. A stage can
' be fitted by hand or by a grid search over A, c and W, and the stages can be exported to Excel
' with the data or saved as an image.
Imports System.Math
Imports System.IO
Imports System.Text
Imports System.Drawing.Imaging

Public Class MainForm
    ''' <summary>
    ''' g1 is replaced with a new Graph built from pcbox1 and the log limits each time the view is
    ''' redrawn.
    ''' </summary>
    Dim g1 As Graph 'グラフクラスのデータ定義
    Const dx = 55 'グラフの開始座標
    Const dy = 45 'グラフの終了座標

    Public y_min As Double = 0.001 'Y軸の最大・最小値
    Public y_max As Double = 1000
    Public x_min As Double = 0.001
    Public x_max As Double = 100
    ''' <summary>
    ''' The initial logs are -3 and 3 for Y and -3 and 2 for X; MainForm_Load recomputes all four,
    ''' so later changes to the limits reach them only once it runs.
    ''' </summary>
    Dim log_y_min As Double = Math.Log10(y_min) 'Y軸の最大・最小値の常用対数
    Dim log_y_max As Double = Math.Log10(y_max)
    Dim log_x_min As Double = Math.Log10(x_min)
    Dim log_x_max As Double = Math.Log10(x_max)

    'データの数だけ、入力・表示できるデータの数は200まで
    Public W_index(200) As Double
    ''' <summary>
    ''' W_index and U_index are parallel: entry i of each is one point, filled from index 0 by
    ''' figure1.figure, and the declared bound 200 gives indices 0 through 200.
    ''' </summary>
    Public U_index(200) As Double
    ''' <summary>
    ''' The last point sits at index Plot - 1, so a count of 0 makes the Plot - 1 reads below throw.
    ''' </summary>
    Public Plot As Integer  '総データ数を格納する変数
    ''' <summary>
    ''' k1 and k2 count points from 1 and include both ends; each handler clamps them before use.
    ''' </summary>
    Public k1, k2 As Integer '表示範囲データ (k2-k1)の値が（データ数）
    ''' <summary>
    ''' line is the consts row that the next Draw or auto fit writes to; it ranges from 0 to 10, and
    ''' rows 0 through line are redrawn.
    ''' </summary>
    Public line As Integer = 0    '回帰曲線の数
    ''' <summary>
    ''' Each row holds one stage as A, c, W and m in columns 0 to 3, filled from TextBox3, TextBox2,
    ''' TextBox4 and TextBox1 in that order.
    ''' </summary>
    Public consts(20, 3) As Double    '回帰曲線の定数の数
    ''' <summary>
    ''' k(j) keeps the k2 of the last fit of stage j; the export puts that stage's constants on the
    ''' row of that point.
    ''' </summary>
    Dim k(10) As Integer

    ''' <summary>
    ''' ret stays unset until an open dialog returns OK; the handlers that touch the loaded arrays
    ''' check it first.
    ''' </summary>
    Dim ret As System.Windows.Forms.DialogResult


    'メインフォームロード時
    Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The logs must be refreshed before the Graph is built, because other handlers call this
        ' method directly after changing x_min through y_max in order to rescale the axes.
        log_y_min = Math.Log10(y_min)
        log_y_max = Math.Log10(y_max)
        log_x_min = Math.Log10(x_min)
        log_x_max = Math.Log10(x_max)

        g1 = New Graph(pcbox1, log_x_min, log_x_max, log_y_min, log_y_max, dx, dy)
        figure1.GraphBase(g1, x_min, x_max, y_min, y_max)
    End Sub

    'ファイルを開くサブプロシージャ
    <System.Runtime.InteropServices.ComVisible(True)> _
    Private Sub ExcelファイルEToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExcelファイルEToolStripMenuItem.Click

        OpenFileDialog1.FileName = ""  '初期表示するファイル名
        OpenFileDialog1.Filter = "Excelファイル(*.xls)|*.xls"   '開くファイルの拡張子を設定
        OpenFileDialog1.InitialDirectory = "C:\temp" 'ファイルが入っているディレクトリを設定
        Dim chosen = OpenFileDialog1.ShowDialog()
        Dim EXL As Object = Nothing


        ' Any failure after Excel starts, including an empty sheet where Plot - 1 is -1, lands in
        ' the Catch, which quits Excel if it was started.
        Try
            If chosen = Windows.Forms.DialogResult.OK Then
                ' Recording OK here enables point drawing and fitting in the other handlers.
                ret = chosen
                'Excelオブジェクトの作成
                Dim bk As Object
                Dim EXLSheet As Object

                EXL = CreateObject("Excel.Application") 'エクセルを起動
                bk = EXL.Workbooks.Open(OpenFileDialog1.FileName)
                EXLSheet = bk.sheets("Sheet1")

                figure1.figure(EXLSheet, W_index, U_index, Plot)
                'Y軸・X軸のとりうる最大値・最小値の入力
                Dim W_max = W_index(Plot - 1)
                ' The axis range is taken from the first and last points, so it spans the data
                ' only when W and U ascend with index.
                Dim W_min = W_index(0)
                Dim U_min = U_index(0)
                Dim U_max = U_index(Plot - 1)
                ' U_max comes before U_min in this call's argument order.
                figure1.max_min(x_min, x_max, y_min, y_max, W_min, W_max, U_max, U_min)
                'グラフ軸の再描写
                MainForm_Load(sender, e)
                ' g1 was rebuilt by the MainForm_Load call just above, from the current limits,
                ' before the points are drawn on it.
                figure1.PlotPoint(g1, W_index, U_index, Plot)
                Label12.Text = Plot
                ' Excel is quit here on success and in the Catch on failure.
                EXL.Quit()
                EXLSheet = Nothing
                EXL = Nothing
                bk = Nothing
            End If
        Catch
            If EXL IsNot Nothing Then EXL.Quit()
            MsgBox("Sheet1に正しい内容を入力してください")
        End Try
    End Sub


    'ファイルの入力
    Private Sub CSVファイルCToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CSVファイルCToolStripMenuItem.Click

        OpenFileDialog1.FileName = ""  '初期表示するファイル名
        OpenFileDialog1.Filter = "CSVファイル(*.csv)|*.csv"   '開くファイルの拡張子を設定
        OpenFileDialog1.InitialDirectory = "C:\temp" 'ファイルが入っているディレクトリを設定
        Dim chosen = OpenFileDialog1.ShowDialog()

        Try
            If chosen = Windows.Forms.DialogResult.OK Then
                ret = chosen
                ' Using closes the reader when the block ends, also when figure1.figure or the
                ' range reads throw into the Catch below.
                Using sr As StreamReader = New StreamReader(OpenFileDialog1.FileName, System.Text.Encoding.Default)
                figure1.figure(sr, W_index, U_index, Plot)
                'Y軸・X軸のとりうる最大値・最小値の入力
                Dim W_max = W_index(Plot - 1)
                Dim W_min = W_index(0)
                Dim U_min = U_index(0)
                Dim U_max = U_index(Plot - 1)

                ' This follows the same range and redraw sequence as the Excel path.
                figure1.max_min(x_min, x_max, y_min, y_max, W_min, W_max, U_max, U_min)
                'グラフ軸の再描写
                MainForm_Load(sender, e)
                figure1.PlotPoint(g1, W_index, U_index, Plot)
                Label12.Text = Plot
                End Using
            End If
        Catch ex As Exception
            MsgBox("このファイルの内容では計算できません。")

        End Try
    End Sub


    'フォームのサイズ変更
    Private Sub MainForm_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        '描画するコントロールのサイズ変更時のイベント
        'グラフ軸の再描写
        g1 = New Graph(pcbox1, log_x_min, log_x_max, log_y_min, log_y_max, dx, dy)
        ' A resize rebuilds g1 so that the graph fits the new pcbox1 size, then repaints the
        ' points and curves.
        figure1.GraphBase(g1, x_min, x_max, y_min, y_max)
        ' ret becomes OK once an open dialog is confirmed, so points are redrawn only after a file
        ' was chosen; a cancelled dialog keeps the data already loaded.
        If ret = Windows.Forms.DialogResult.OK Then
            figure1.PlotPoint(g1, W_index, U_index, Plot)
        End If

        '更新前の描画の復元
        Dim i As Integer
        Dim A, c, W, m As Double
        ' Stages 0 through line are redrawn, including the current slot that Add has not yet
        ' committed; the text labels are not redrawn here.
        For i = 0 To line
            A = consts(i, 0)
            c = consts(i, 1)
            W = consts(i, 2)
            m = consts(i, 3)
            figure1.curve(g1, A, c, W, m, x_min, x_max)
        Next
    End Sub


    '一つの曲線を描く
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The current text boxes overwrite row line without advancing it, so repeated clicks
        ' replace the same stage until Add commits it.
        consts(line, 0) = Val(TextBox3.Text)
        consts(line, 1) = Val(TextBox2.Text)
        consts(line, 2) = Val(TextBox4.Text)
        consts(line, 3) = Val(TextBox1.Text)

        Dim A As Double = consts(line, 0)
        Dim c As Double = consts(line, 1)
        Dim W As Double = consts(line, 2)
        Dim m As Double = consts(line, 3)

        'グラフ軸の再描写
        g1 = New Graph(pcbox1, log_x_min, log_x_max, log_y_min, log_y_max, dx, dy)
        figure1.GraphBase(g1, x_min, x_max, y_min, y_max)

        If ret = Windows.Forms.DialogResult.OK Then
            k1 = Val(TextBox5.Text)
            k2 = Val(TextBox6.Text)
            ' Val turns empty or non-numeric text into 0. Example with Plot = 50: inputs 0 and 60
            ' give k1 = 1 and k2 = 50, while 30 and 20 give k1 = 1 with k2 kept at 20.
            If k1 = 0 Or k2 < k1 Or k1 > Plot Then
                k1 = 1
            End If
            If k2 > Plot Or k2 = 0 Then
                k2 = Plot
            End If
            ' The clamped values are written back so the boxes show the range actually used.
            TextBox5.Text = k1
            TextBox6.Text = k2

            figure1.PlotPoint(g1, W_index, U_index, Plot, k1, k2)

            ' LSM takes the range end before the start; its result is shown to four decimals, and
            ' k2 is remembered as this stage's export row.
            Label7.Text = Format(figure1.LSM(A, c, W, m, W_index, U_index, k2, k1), "0.0000")
            k(line) = k2
        End If

        '更新前の描画の復元
        Dim i As Integer
        For i = 0 To line
            A = consts(i, 0)
            c = consts(i, 1)
            W = consts(i, 2)
            m = consts(i, 3)
            figure1.curve(g1, A, c, W, m, x_min, x_max)
            ' Each stage's labels form a column 0.8 log units wide, starting 0.2 in from
            ' log10(x_min), with lines from 1.2 down to 0.4 above log10(y_min); with x_min =
            ' 0.001, stage 1 sits at -2.8 and stage 2 at -2.0.
            g1.Drawtext(i + 1 & "段階", Math.Log10(x_min) + i * 0.8 + 0.2, Math.Log10(y_min) + 1.2, Color.Black, 9)
            g1.Drawtext("m =" & m, Math.Log10(x_min) + i * 0.8 + 0.2, Math.Log10(y_min) + 1.0, Color.Black, 9)
            g1.Drawtext("c =" & c, Math.Log10(x_min) + i * 0.8 + 0.2, Math.Log10(y_min) + 0.8, Color.Black, 9)
            g1.Drawtext("A =" & A, Math.Log10(x_min) + i * 0.8 + 0.2, Math.Log10(y_min) + 0.6, Color.Black, 9)
            g1.Drawtext("W =" & W, Math.Log10(x_min) + i * 0.8 + 0.2, Math.Log10(y_min) + 0.4, Color.Black, 9)
        Next

    End Sub

    'データを自動判別する
    Private Sub 自動描写ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 自動描写ToolStripMenuItem.Click
        ' s starts at 1000, so if no residual falls below 1000, A, c and W stay 0.
        Dim s As Double = 1000
        Dim A1, c1, W2 As Double
        Dim A2, c2 As Double
        Dim S_total0 As Double = 0
        Dim m1 As Double = 1
        Dim x_span, dc As Double
        Dim W1 As Double
        Dim i As Integer

        x_span = Math.Log10(x_max) - Math.Log10(x_min)
        ' dc works out to 0.1 for any nonzero span, so W1 steps a tenth of a decade across the X
        ' axis; with x from 0.001 to 100 the span is 5 and i runs from 0 to 50.
        dc = x_span / (x_span * 10)


        ' Row line is first filled from the boxes, so without a loaded file the redraw below shows
        ' the typed constants.
        consts(line, 0) = Val(TextBox3.Text)
        consts(line, 1) = Val(TextBox2.Text)
        consts(line, 2) = Val(TextBox4.Text)
        consts(line, 3) = Val(TextBox1.Text)

        'グラフ軸の再描写
        g1 = New Graph(pcbox1, log_x_min, log_x_max, log_y_min, log_y_max, dx, dy)
        figure1.GraphBase(g1, x_min, x_max, y_min, y_max)

        If ret = Windows.Forms.DialogResult.OK Then
            k1 = Val(TextBox5.Text)
            k2 = Val(TextBox6.Text)
            If k1 = 0 Or k2 < k1 Or k1 > Plot Then
                k1 = 1
            End If
            If k2 > Plot Or k2 = 0 Then
                k2 = Plot
            End If
            TextBox5.Text = k1
            TextBox6.Text = k2

            figure1.PlotPoint(g1, W_index, U_index, Plot, k1, k2)

            ' Grid search: about 51 W values × 400 values of A × 61 values of c gives roughly 1.2
            ' million LSM calls, with m held at m1 = 1.
            For i = 0 To x_span * 10
                '区間を分割していき、最小になる点でのWを決定する
                W1 = 10 ^ (Math.Log10(x_min) + i * dc)
                For A1 = 0.01 To 4 Step 0.01
                    For c1 = -1 To 2 Step 0.05

                        S_total0 = figure1.LSM(A1, c1, W1, m1, W_index, U_index, k2, k1)

                        ' The strict less-than keeps the first grid point reached when residuals
                        ' tie.
                        If S_total0 < s Then
                            s = S_total0
                            A2 = A1
                            c2 = c1
                            W2 = W1
                        End If

                    Next
                Next
            Next
            ' The best values pass through figure1.keta before they are stored and shown; W2
            ' passes through it twice, once here and again when stored.
            W2 = figure1.keta(W2, 3, 0)
            consts(line, 0) = figure1.keta(A2, 3, 0)
            consts(line, 1) = figure1.keta(c2, 3, 0)
            consts(line, 2) = figure1.keta(W2, 3, 0)
            consts(line, 3) = figure1.keta(m1, 3, 0)
            ' Writing the fit back to the boxes lets Add commit it as a stage, since Add reads the
            ' boxes.
            TextBox3.Text = consts(line, 0)
            TextBox2.Text = consts(line, 1)
            TextBox4.Text = consts(line, 2)
            TextBox1.Text = consts(line, 3)

            ' Label7 shows the smallest residual found.
            Label7.Text = Format(s, "0.0000")
            k(line) = k2

        End If
        '更新前の描画の復元
        Dim j As Integer
        Dim A, c, W, m As Double
        For j = 0 To line
            A = consts(j, 0)
            c = consts(j, 1)
            W = consts(j, 2)
            m = consts(j, 3)
            figure1.curve(g1, A, c, W, m, x_min, x_max)
            g1.Drawtext(j + 1 & "段階", Math.Log10(x_min) + j * 0.8 + 0.2, Math.Log10(y_min) + 1.2, Color.Black, 9)
            g1.Drawtext("m =" & m, Math.Log10(x_min) + j * 0.8 + 0.2, Math.Log10(y_min) + 1.0, Color.Black, 9)
            g1.Drawtext("c =" & c, Math.Log10(x_min) + j * 0.8 + 0.2, Math.Log10(y_min) + 0.8, Color.Black, 9)
            g1.Drawtext("A =" & A, Math.Log10(x_min) + j * 0.8 + 0.2, Math.Log10(y_min) + 0.6, Color.Black, 9)
            g1.Drawtext("W =" & W, Math.Log10(x_min) + j * 0.8 + 0.2, Math.Log10(y_min) + 0.4, Color.Black, 9)
        Next
    End Sub

    '終了
    Private Sub 終了ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 終了ToolStripMenuItem.Click
        ' End stops the application right after the close request.
        Me.Close()
        End
    End Sub

    '曲線の消去
    Private Sub 消去CToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 消去CToolStripMenuItem.Click
        pcbox1.Refresh()

        g1 = New Graph(pcbox1, log_x_min, log_x_max, log_y_min, log_y_max, dx, dy)
        figure1.GraphBase(g1, x_min, x_max, y_min, y_max)
        ' Resetting line to 0 makes row 0 the next slot. consts keeps its old rows, but only rows
        ' 0 through line are read, so a resize still draws row 0's old curve until that row is
        ' rewritten.
        line = 0
        Label10.Text = 1
        ' k is replaced with a fresh 11-entry array of zeros.
        k = Nothing
        ReDim k(10)
        If ret = Windows.Forms.DialogResult.OK Then
            figure1.PlotPoint(g1, W_index, U_index, Plot)

        End If

    End Sub

    '曲線の追加
    Private Sub 追加描写AToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 追加描写AToolStripMenuItem.Click
        Dim i As Integer
        Dim A, c, W, m As Double


        'グラフ軸の再描写
        g1 = New Graph(pcbox1, log_x_min, log_x_max, log_y_min, log_y_max, dx, dy)
        figure1.GraphBase(g1, x_min, x_max, y_min, y_max)

        If ret = Windows.Forms.DialogResult.OK Then
            k1 = Val(TextBox5.Text)
            k2 = Val(TextBox6.Text)
            If k1 = 0 Or k2 < k1 Or k1 > Plot Then
                k1 = 1
            End If
            If k2 > Plot Or k2 = 0 Then
                k2 = Plot
            End If
            TextBox5.Text = k1
            TextBox6.Text = k2
            figure1.PlotPoint(g1, W_index, U_index, Plot, k1, k2)

            ' The residual uses the box values directly, which are the same values stored into row
            ' line below.
            Label7.Text = Format(figure1.LSM(Val(TextBox3.Text), Val(TextBox2.Text), Val(TextBox4.Text), Val(TextBox1.Text), W_index, U_index, k2, k1), "0.0000")
            k(line) = k2
        End If

        '定数を記録する番号　line（クリックすると増える）
        consts(line, 0) = Val(TextBox3.Text)
        consts(line, 1) = Val(TextBox2.Text)
        consts(line, 2) = Val(TextBox4.Text)
        consts(line, 3) = Val(TextBox1.Text)

        '追加の曲線を描くループ
        For i = 0 To line
            A = consts(i, 0)
            c = consts(i, 1)
            W = consts(i, 2)
            m = consts(i, 3)
            figure1.curve(g1, A, c, W, m, x_min, x_max)
            g1.Drawtext(i + 1 & "段階", Math.Log10(x_min) + i * 0.8 + 0.2, Math.Log10(y_min) + 1.2, Color.Black, 9)
            g1.Drawtext("m =" & m, Math.Log10(x_min) + i * 0.8 + 0.2, Math.Log10(y_min) + 1.0, Color.Black, 9)
            g1.Drawtext("c =" & c, Math.Log10(x_min) + i * 0.8 + 0.2, Math.Log10(y_min) + 0.8, Color.Black, 9)
            g1.Drawtext("A =" & A, Math.Log10(x_min) + i * 0.8 + 0.2, Math.Log10(y_min) + 0.6, Color.Black, 9)
            g1.Drawtext("W =" & W, Math.Log10(x_min) + i * 0.8 + 0.2, Math.Log10(y_min) + 0.4, Color.Black, 9)
        Next

        ' Incrementing line commits the slot just drawn; the next Draw or auto fit writes into a
        ' new slot. k holds only 11 entries, so line stops at 10 and stage 11 is drawn anew.
        If line < UBound(k) Then line = line + 1
        ' Label10 shows the 1-based number of the stage that the next Draw will fill.
        Label10.Text = line + 1
    End Sub

    '計算結果をエクセルに出力
    Private Sub 計算結果FToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 計算結果FToolStripMenuItem.Click
        Dim i, j As Integer

        ' The workbook is built through late-bound COM calls, so member names are not checked
        ' until run time.
        Dim excelApp As Object = CreateObject("Excel.Application")
        Dim excelBookObj As Object = excelApp.workbooks.add
        Dim excelSheet As Object = excelBookObj.sheets("Sheet1")

        excelBookObj.Application.visible = True

        ' Row 1 holds the headers and column 1 the point numbers; point i, counted from 1, goes on
        ' row i + 1.
        excelSheet.cells(1, 2) = "w"
        excelSheet.cells(1, 3) = "u"
        excelSheet.cells(1, 4) = "A"
        excelSheet.cells(1, 5) = "c"
        excelSheet.cells(1, 6) = "W"
        excelSheet.cells(1, 7) = "m"

        For i = 1 To Plot
            excelSheet.cells(i + 1, 1) = i
            excelSheet.cells(i + 1, 2) = W_index(i - 1)
            excelSheet.cells(i + 1, 3) = U_index(i - 1)
        Next

        ' Each stage's constants go on the row of the last point in its fitted range, so a stage
        ' fitted over points 1 to 25 has k = 25 and lands on row 26. Rows 0 through line are
        ' written, including the uncommitted slot.
        For j = 0 To line
            excelSheet.cells(k(j) + 1, 4) = consts(j, 0)
            excelSheet.cells(k(j) + 1, 5) = consts(j, 1)
            excelSheet.cells(k(j) + 1, 6) = consts(j, 2)
            excelSheet.cells(k(j) + 1, 7) = consts(j, 3)
        Next

        excelApp.Quit()
        excelSheet = Nothing
        excelApp = Nothing
        excelBookObj = Nothing
    End Sub

    '描写したグラフをGIFやJPG、BMP等で保存する
    Private Sub グラフの保存SToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles グラフの保存SToolStripMenuItem.Click
        SaveFileDialog1.FileName = "無題.gif"
        SaveFileDialog1.Filter = "GIFファイル(*.gif)|*.gif"
        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then

            Dim ext As String
            ' The extension is uppercased, so only the uppercase labels in each Case can match;
            ' any other extension saves nothing.
            ext = Path.GetExtension(SaveFileDialog1.FileName).ToUpper()

            Select Case ext
                Case ".BMP", ".bmp"
                    pcbox1.Image.Save(SaveFileDialog1.FileName, _
                        ImageFormat.Bmp)
                Case ".jpg", ".JPG"
                    pcbox1.Image.Save(SaveFileDialog1.FileName, _
                        ImageFormat.Jpeg)
                Case ".gif", ".GIF"
                    pcbox1.Image.Save(SaveFileDialog1.FileName, _
                        ImageFormat.Gif)
            End Select
        End If
    End Sub

    '拡大描写
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If ret = Windows.Forms.DialogResult.OK Then
            Dim W_min, W_max, U_min, U_max As Double
            Dim mi, ma As Integer

            ' Example with Plot = 50: TextBox7 set to 10 and an empty TextBox8 give mi = 10 and ma
            ' = 50, so the range comes from W_index(9) through W_index(49).
            mi = Val(TextBox7.Text)
            ma = Val(TextBox8.Text)

            ' mi and ma count points from 1, both ends included. An empty or zero TextBox7 means
            ' the first point, and an empty, zero or too large TextBox8 the last, as in Button1.
            If mi = 0 Then mi = 1
            If ma = 0 Or ma > Plot Then ma = Plot
            W_max = W_index(ma - 1)
            W_min = W_index(mi - 1)
            U_min = U_index(mi - 1)
            U_max = U_index(ma - 1)

            ' As on load, the first and last chosen points set the limits, and MainForm_Load
            ' rescales the axes before ZoomPoint draws points mi to ma.
            figure1.max_min(x_min, x_max, y_min, y_max, W_min, W_max, U_max, U_min)
            'グラフ軸の再描写
            MainForm_Load(sender, e)
            figure1.ZoomPoint(g1, W_index, U_index, Plot, mi, ma)
        End If
    End Sub

    '拡大ボタンを押した場合に元に戻す
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Restores the full-range limits from the first and last loaded points, as after a file is
        ' opened.
        If ret = Windows.Forms.DialogResult.OK Then
            'Y軸・X軸のとりうる最大値・最小値の入力
            Dim W_max = W_index(Plot - 1)
            Dim W_min = W_index(0)
            Dim U_min = U_index(0)
            Dim U_max = U_index(Plot - 1)

            figure1.max_min(x_min, x_max, y_min, y_max, W_min, W_max, U_max, U_min)
            'グラフ軸の再描写
            MainForm_Load(sender, e)
            figure1.PlotPoint(g1, W_index, U_index, Plot)

        End If
    End Sub
End Class
