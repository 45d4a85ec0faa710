''' <summary>
''' Reads pairs of column-1 and column-2 values from a worksheet or a comma-separated stream and
''' draws them as points on log-log axes together with a fitted curve. Each overload of figure turns
''' neighbouring rows into one W_index/U_index point. max_min (through xmin, xmax, ymin and ymax)
''' widens the data range to powers of ten, and GraphBase draws axes over that range. PlotPoint or
''' ZoomPoint then plots the points, and curve draws the model U = A·w^-c·(1-(w/W)^m). LSM and
''' LSM_CS score that same model against a 1-based range of points, and every coordinate given to
''' Graph is a log10 value.
''' </summary>
Module figure1
    ''' <summary>
    ''' Axis coordinates are decades, so the limits should be powers of ten; for x_min=0.01 and
    ''' x_max=100, gray lines fall at -1, 0, 1 and 2 and labels run from 10^-2 to 10^2.
    ''' </summary>
    Sub GraphBase(ByVal g1 As Graph, ByVal x_min As Double, ByVal x_max As Double, ByVal y_min As Double, ByVal y_max As Double)

        '****************************************
        ' Draw Axis
        '****************************************
        Try

            g1.Axis(Math.Log10(x_min), Math.Log10(x_max) + 0.1, Math.Log10(y_min), Math.Log10(y_max) + 0.1, Color.Black, 2)

            Dim i As Double
            For i = Math.Log10(x_min) + 1 To Math.Log10(x_max) Step 1

                g1.Line(i, Math.Log10(y_min), i, Math.Log10(y_max) + 0.1, Color.Gray, 2) 'X軸縦線

            Next

            Dim j As Double
            For j = 0 To Math.Log10(x_max) - Math.Log10(x_min) - 1 Step 1

                ' Minor ticks at 1x, 2x, … 10x the start of each decade; for x_min=0.1 and j=0, k
                ' steps 0.1, 0.2, … 1.0.
                For k As Double = x_min * 10 ^ j To x_min * 10 ^ (j + 1) Step x_min * 10 ^ (j)

                    g1.Line(Math.Log10(k), Math.Log10(y_min), Math.Log10(k), Math.Log10(y_min) + 0.1, Color.Black, 1) 'X軸縦線

                Next

            Next

            Dim ii As Double
            For ii = Math.Log10(y_min) + 1 To Math.Log10(y_max) Step 1

                g1.Line(Math.Log10(x_min), ii, Math.Log10(x_max) + 0.05, ii, Color.Gray, 2) 'Y軸横線

            Next

            Dim jj As Double
            For jj = 0 To Math.Log10(y_max) - Math.Log10(y_min) - 1 Step 1

                For j3 As Double = y_min * 10 ^ jj To y_min * 10 ^ (jj + 1) Step y_min * 10 ^ (jj)

                    g1.Line(Math.Log10(x_min), Math.Log10(j3), Math.Log10(x_min) + 0.05, Math.Log10(j3), Color.Black, 1) 'Y軸横線

                Next

            Next

            Dim iii As Double
            For iii = Math.Log10(x_min) To Math.Log10(x_max) Step 1

                ' Math.Log10(10 ^ iii) is just iii, so each label sits at its decade, 0.1 below
                ' the x axis.
                g1.Drawtext("10^" & iii, Math.Log10(10 ^ iii), Math.Log10(y_min) - 0.1, Color.Black, 10)

            Next
            Dim iv As Double
            For iv = Math.Log10(y_min) To Math.Log10(y_max) Step 1

                g1.Drawtext_y_Axis1("10^" & iv, Math.Log10(x_min), Math.Log10(10 ^ iv), Color.Black, 8)

            Next

            ' Axis titles are centred between the log limits.
            g1.Drawtext_x_Axis1("w", (Math.Log10(x_max) + Math.Log10(x_min)) / 2, Math.Log10(y_min), Color.Black, 14)
            g1.Drawtext_y_Axis2("U", Math.Log10(x_min), (Math.Log10(y_max) + Math.Log10(y_min)) / 2, Color.Black, 14)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The caller must size W_index and U_index for the rows used; on return i holds the number of
    ''' points written.
    ''' </summary>
    Public Sub figure(ByVal Sheet As Object, ByRef W_index() As Double, ByRef U_index() As Double, ByRef i As Integer) '★追加　Y2009

        Dim A1 As Integer
        Dim A2 As Integer
        Dim dif_i As Integer
        Dim w1 As Double
        Dim w2 As Double
        Dim dif_w As Double
        Dim dif_U As Double
        Dim m As Integer


        Try

            i = 1
            ' m is the first row among 1..300 whose column 1 is numeric; if none is found, m stays
            ' 0.
            Do 'データのある行を探す
                If IsNumeric(Sheet.Cells(i, 1).value) Then
                    m = i
                    Exit Do
                End If
                i = i + 1
            Loop While i <= 300

            i = m
            Do While i <= 300 'データの行数がわかる範囲内で繰り返される
                ' Stops when the next row's column 1 compares equal to Nothing, as an empty cell
                ' does.
                If Sheet.Cells(i + 1, 1).value = Nothing Then '0行目を認識させない
                    Exit Do
                End If

                ' Column-1 values are stored as Integer, so fractional cells are rounded.
                A1 = Sheet.Cells(i, 1).value 'エクセルファイルAにA1番目の箱の寸法をとってくる
                A2 = Sheet.Cells(i + 1, 1).value 'エクセルファイルAにA2番目の箱の寸法をとってくる
                dif_i = A2 - A1  '寸法の差をとる
                w1 = Sheet.Cells(i, 2).value 'エクセルファイルAにw1番目の重量値をとってくる
                w2 = Sheet.Cells(i + 1, 2).value 'エクセルファイルAにw2番目の重量値をとってくる
                dif_w = w2 - w1 '重量の差をとる

                ' For A1=1, A2=2, w1=1, w2=e: dif_U=1, dif_w≈1.718, so W_index≈1.718 and
                ' U_index≈1/(1.718·1)≈0.582.
                dif_U = (Math.Log(w2) - Math.Log(w1)) '(ln(w2)-ln(w1))計算 対数値
                W_index(i - m) = dif_w / dif_U '隣り合う2つの点の勾配を求め、配列に入れる　(Difference method)
                U_index(i - m) = (dif_U ^ 2) / (dif_w * dif_i)

                i = i + 1

            Loop
            '実際に計算された回数は　i - m
            i = i - m

        Catch
            MsgBox("セルの値、または値の場所が正しくありません。")
        End Try

    End Sub

    ''' <summary>
    ''' Each line must hold two comma-separated numbers; a line without a comma or more than 31
    ''' lines raises an error that ends in the message box.
    ''' </summary>
    Public Sub figure(ByVal sr As System.IO.StreamReader, ByRef W_index() As Double, ByRef U_index() As Double, ByRef i As Integer) '★追加　Y2009

        Dim line1 As String
        Dim A(1) As String
        Dim dif_i As Integer
        Dim w1 As Double
        Dim w2 As Double
        Dim dif_w As Double
        Dim dif_U As Double
        Dim Separater() = {","c}
        Dim dain(30, 1) As Double
        Dim A1 As Integer
        Dim A2 As Integer

        Try

            'ファイル内容を１行ずつ追加していく
            i = 0
            Do While sr.Peek() >= 0
                line1 = sr.ReadLine()
                A = line1.Split(Separater)
                dain(i, 0) = A(0) 'dain(i,0)にファイル内容の寸法値を格納
                dain(i, 1) = A(1) 'dain(i,1)にファイル内容の重量値を格納
                i = i + 1 'stringデータの行数
            Loop

            ' Pairs stop early at a row whose column-1 value is 0.
            For i1 As Integer = 0 To i - 2
                If dain(i1 + 1, 0) = 0 Then
                    Exit For
                End If

                A1 = dain(i1, 0)
                A2 = dain(i1 + 1, 0)
                dif_i = A2 - A1  '寸法の差をとる
                w1 = dain(i1, 1) 'w1番目の重量値をとってくる
                w2 = dain(i1 + 1, 1) 'w2番目の重量値をとってくる
                dif_w = w2 - w1 '重量の差をとる

                dif_U = (Math.Log(w2) - Math.Log(w1)) '(ln(w2)-ln(w1))計算 対数値
                W_index(i1) = dif_w / dif_U '隣り合う2つの点の勾配を求め、配列に入れる　(Difference method)
                U_index(i1) = (dif_U ^ 2) / (dif_w * dif_i)
            Next i1
            ' i becomes lines read minus one, which equals the number of points when no zero stops
            ' the loop earlier.
            i = i - 1
        Catch
            MsgBox("セルの値、または値の場所が正しくありません。")
        End Try

    End Sub

    ''' <summary>
    ''' j is the point count returned by figure; k1 and k2 are 1-based, inclusive bounds of the
    ''' points drawn with style 3 instead of 2.
    ''' </summary>
    Sub PlotPoint(ByVal g1 As Graph, ByVal W_index() As Double, ByVal U_index() As Double, ByRef j As Integer, ByVal k1 As Integer, ByVal k2 As Integer)

        '****************************************
        ' Plot of Points
        '     Plot : X,Y as Point on Graphic
        '****************************************

        Try


            For k As Integer = 0 To j - 1

                If k1 - 1 <= k And k2 - 1 >= k Then '★★2009/3/8プロットデータ色分け

                    g1.Plot(Math.Log10(W_index(k)), Math.Log10(U_index(k)), Color.Blue, 4, 3)

                Else

                    g1.Plot(Math.Log10(W_index(k)), Math.Log10(U_index(k)), Color.Blue, 4, 2)

                End If

            Next k


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Sub PlotPoint(ByVal g1 As Graph, ByVal W_index() As Double, ByVal U_index() As Double, ByRef j As Integer)

        '****************************************
        ' Plot of Points
        '     Plot : X,Y as Point on Graphic
        '****************************************

        Try


            For k As Integer = 0 To j - 1

                g1.Plot(Math.Log10(W_index(k)), Math.Log10(U_index(k)), Color.Blue, 4, 2)

            Next k

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Draws only points z1..z2 with plain style, and nothing when z2 is beyond the point count j.
    ''' </summary>
    Sub ZoomPoint(ByVal g1 As Graph, ByVal W_index() As Double, ByVal U_index() As Double, ByRef j As Integer, ByVal z1 As Integer, ByVal z2 As Integer)

        '****************************************
        ' Plot of Points
        '     Plot : X,Y as Point on Graphic
        '****************************************
        Try

            ' z1 and z2 count points from 1, both ends included. Points are plotted only when z2
            ' does not exceed j.
            For k As Integer = z1 - 1 To z2 - 1

                If z2 <= j Then 'ズームするデータのプロットデータ色分け

                    g1.Plot(Math.Log10(W_index(k)), Math.Log10(U_index(k)), Color.Blue, 4, 2)

                End If

            Next k

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Sum of squared log10 residuals between model and data over 1-based points K1..K2; the Double
    ''' K is converted to an array index.
    ''' </summary>
    Function LSM(ByVal A As Double, ByVal c As Double, ByVal W As Double, ByVal m As Double, ByRef W_index() As Double, ByRef U_index() As Double, ByVal K2 As Integer, ByVal K1 As Double) As Double
        Dim U1 As Double
        Dim sigma As Double
        Dim w_g As Double
        Dim U_g As Double

        sigma = 0

        For K As Double = K1 - 1 To K2 - 1 Step 1

            w_g = W_index(K)
            ' When w_g reaches W the model value is zero or negative, its Log10 is -Infinity or
            ' NaN, and so is the sum.
            U1 = A * (w_g ^ -c) * (1 - (w_g / W) ^ m)
            U_g = U_index(K)
            sigma = sigma + (Math.Log10(U1) - Math.Log10(U_g)) ^ 2

        Next K

        LSM = sigma

    End Function

    ''' <summary>
    ''' Returns the population standard deviation of the squared log10 residuals over points K1..K2.
    ''' </summary>
    Function LSM_CS(ByVal A As Double, ByVal c As Double, ByVal W As Double, ByVal m As Double, ByRef W_index() As Double, ByRef U_index() As Double, ByVal K2 As Integer, ByVal K1 As Double) As Double
        Dim U1 As Double
        Dim sigma1, sigma2, sigma3 As Double
        Dim sigma, sigma4, sigma5 As Double
        Dim w_g As Double
        Dim U_g As Double

        sigma1 = 0
        sigma2 = 0

        For K As Double = K1 - 1 To K2 - 1 Step 1

            w_g = W_index(K)
            U1 = A * (w_g ^ -c) * (1 - (w_g / W) ^ m)
            U_g = U_index(K)
            sigma = (Math.Log10(U1) - Math.Log10(U_g)) ^ 2
            sigma1 = sigma1 + sigma
            sigma2 = sigma2 + sigma ^ 2


        Next K

        sigma3 = sigma1 / (K2 - K1 + 1)
        ' For squared residuals 1 and 3: sigma1=4, sigma2=10, n=2, mean 2, sigma4=(10-8)/2=1,
        ' result 1.
        sigma4 = (sigma2 - (K2 - K1 + 1) * (sigma3 ^ 2)) / (K2 - K1 + 1)
        sigma5 = Math.Sqrt(sigma4)


        LSM_CS = sigma5

    End Function


    ''' <summary>
    ''' Draws the model in red from x_min, starting with PutPoint, then joining points with LineTO.
    ''' </summary>
    Sub curve(ByVal g1 As Graph, ByVal A As Double, ByVal c As Double, ByVal W As Double, ByVal m As Double, ByVal x_min As Double, ByVal x_max As Double)

        Dim x As Double
        Dim y As Double


        x = x_min

        ' Nothing is drawn if the curve would start at or beyond W or if A, c or m is zero.
        If W <= x Or Math.Abs(A) = 0 Or c = 0 Or m = 0 Then Exit Sub

        y = A * (x ^ -c) * (1 - (x / W) ^ m)
        g1.PutPoint(Math.Log10(x), Math.Log10(y), Color.Black)



        For i As Double = 0 To Math.Log10(x_max) - Math.Log10(x_min) - 1 Step 1


            ' Each decade is walked in steps of one hundredth of its start; for x_min=1, i=0, x
            ' runs 1, 1.01, … 10.
            For x = x_min * 10 ^ i To x_min * 10 ^ (i + 1) Step x_min * 10 ^ (i - 2)

                y = A * (x ^ -c) * (1 - (x / W) ^ m)

                If W > x Then

                    g1.LineTO(Math.Log10(x), Math.Log10(y), Color.Red)

                ElseIf W <= x Then

                    ' At W the model reaches zero, so the line drops to -20 decades, far below any
                    ' axis, and drawing ends.
                    g1.LineTO(Math.Log10(x), -20, Color.Red)


                    Exit Sub

                End If

            Next

        Next


    End Sub

    ''' <summary>
    ''' Each bound is overwritten with a value computed from the second set alone; the incoming
    ''' bounds are not compared.
    ''' </summary>
    Sub max_min(ByRef x_min As Double, ByRef x_max As Double, ByRef y_min As Double, _
                ByRef y_max As Double, ByVal x_min2 As Double, ByVal x_max2 As Double, _
                ByVal y_min2 As Double, ByVal y_max2 As Double)

        x_min = xmin(x_min, x_min2)
        x_max = xmax(x_max, x_max2)
        y_min = ymin(y_min, y_min2)
        y_max = ymax(y_max, y_max2)

    End Sub

    ''' <summary>
    ''' Rounds positive x to N significant digits; c=0 rounds half up, c=-1 truncates, c=1 adds one
    ''' unit before truncating.
    ''' </summary>
    Function keta(ByVal x As Double, ByVal N As Integer, ByVal c As Integer) As Object

        Dim yakusu As Double
        Dim dainyu As Double
        dainyu = 0.5 * c + 0.5
        yakusu = Int(Math.Log(x) / Math.Log(10))
        ' For x=1234, N=2, c=0: yakusu=3, 1234·0.01+0.5=12.84, Int gives 12, times 100 gives 1200.
        keta = Int(10 ^ (N - 1 - yakusu) * x + dainyu) * (10 ^ (yakusu + 1 - N))

    End Function
    ''' <summary>
    ''' Returns the power of ten at or below min, e.g. 0.35 gives 0.1; min below 1e-10 gives 1e-10,
    ''' and min beyond the searched decades returns 0.
    ''' </summary>
    Function xmin(ByVal x_min As Double, ByVal min As Double) As Double 'x_min再設定

        Dim i As Integer


        For i = -10 To 10

            ' x visits 1, 2, … 10 times 10^i, so the first x above min lies in min's decade.
            For x As Double = 10 ^ i To 10 ^ (i + 1) Step 10 ^ (i)

                If min < x Then

                    x_min = 10 ^ i : xmin = x_min
                    Exit Function
                End If
            Next
        Next

    End Function

    ''' <summary>
    ''' Same search as xmin, but returns two decades above the decade of max, e.g. 35 gives 1000.
    ''' </summary>
    Function xmax(ByVal x_max As Double, ByVal max As Double) As Double 'x_max再設定

        Dim i As Integer


        For i = -10 To 10

            For x As Double = 10 ^ i To 10 ^ (i + 1) Step 10 ^ (i)
                If max < x Then

                    x_max = 10 ^ (i + 2) : xmax = x_max
                    Exit Function

                End If
            Next
        Next

    End Function

    Function ymin(ByVal y_min As Double, ByVal min As Double) As Double 'y_min再設定


        Dim i As Integer


        For i = -10 To 10

            For x As Double = 10 ^ i To 10 ^ (i + 1) Step 10 ^ (i)

                If min < x Then

                    y_min = 10 ^ i : ymin = y_min
                    Exit Function

                End If
            Next
        Next

    End Function

    ''' <summary>
    ''' Same search as xmax, but returns one decade up, e.g. 35 gives 100.
    ''' </summary>
    Function ymax(ByVal y_max As Double, ByVal max As Double) As Double 'y_max再設定

        Dim i As Integer


        For i = -10 To 10

            For x As Double = 10 ^ i To 10 ^ (i + 1) Step 10 ^ (i)

                If max < x Then

                    y_max = 10 ^ (i + 1) : ymax = y_max
                    Exit Function

                End If
            Next
        Next

    End Function

End Module
