''' <summary>
''' Form window that plots seven time-series from Form1.drivecon as one multi-series chart on
''' PictureBox1. Load and every Paint call graphparameterset, which rebuilds the series arrays and
''' per-picture layout buffers and then renders through graphredraw into frame, curve and overpic.
''' Paint composes those bitmaps with picpaint. Resize records the pixel size in pix and redraws,
''' but only once npen(0) has been filled, because Resize can run before Load.
''' </summary>
Public Class Form4
    '描画用変数
    Dim numpic As Integer = 1 ' 画面数
    ''' <summary>
    ''' Width and height in pixels used by graphdraw; set only in Resize, as the form size minus 8
    ''' and minus 30.
    ''' </summary>
    Dim pix(1) As Integer '画面サイズ
    Dim axisrange(numpic - 1)()()() As Integer ' 軸の座標範囲
    Dim caprange(numpic - 1)()()() As Integer ' キャプションの座標範囲
    Dim picrange(numpic - 1)()() As Integer
    Dim dpix(numpic - 1)() As Integer ' 座標軸間の間隔
    Dim axistag(numpic - 1)() As Boolean ' 軸がスケール軸か
    Dim logtag(numpic - 1)() As Boolean ' 対数目盛か
    Dim manyplot(numpic - 1) As Boolean ' 1つの画面に複数のプロットがあるとき．Trueとなる
    Dim newrange(numpic - 1)()() As Double 'スケールの最大最小値
    Dim readplot(numpic - 1) As Integer 'プロットタイプ 0…全てのデータをX-Y散布図にプロットする
    'その他…点の間を折れ線でつなぐ
    Dim plotsort(numpic - 1)() As Integer 'X軸の値でソートされた値が格納される
    Dim sel() As Integer = {-1, -1} 'マウスで選択している点の位置
    Dim mouserange(1)() As Integer 'マウス動作によるズーム範囲
    Dim msdown As Boolean
    Dim mstime As Double
    Dim reaxis As Boolean
    Dim plotname(numpic - 1)() As String '系列名
    Dim unit(numpic - 1)() As String '単位
    Dim title(numpic - 1)() As String 'タイトル
    Dim gmargin(numpic - 1) As Integer '描画印字領域間隔
    Dim x(numpic - 1)()()() As Double ' データ
    Dim npen(numpic - 1)() As Integer '色選択
    Dim addline(numpic - 1)()() As String ' 品名（ロット）
    ''' <summary>
    ''' Lets Paint turn its sender into a picture index; PictureBox1 is added on the first Resize.
    ''' </summary>
    Dim pict As New List(Of PictureBox)
    Dim frame(numpic - 1) As Bitmap
    Dim curve(numpic - 1)() As Bitmap
    Dim overpic(numpic - 1) As Bitmap
    Private Sub Form4_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        PictureBox1.Width = Me.Width - 8
        PictureBox1.Height = Me.Height - 30
        PictureBox1.BackColor = Color.White
        Me.Text = Form1.msg(0)("form4_title")
        graphparameterset()
    End Sub
    Private Sub Form4_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Guarded so that repeated resizes do not add PictureBox1 more than once, which would
        ' leave stale indexes.
        If pict.Count = 0 Then
            pict.AddRange(New PictureBox() {PictureBox1})
        End If
        pix = {Me.Width - 8, Me.Height - 30}
        PictureBox1.Size = New Size(Me.Width - 8, Me.Height - 30)
        ' npen(0) stays Nothing until graphparameterset has run, so the buffers do not exist yet.
        If Not npen(0) Is Nothing Then
            graphredraw(0)
            PictureBox1.Refresh()
        End If
    End Sub

    Private Sub PictureBox1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBox1.Paint
        Dim n As Integer = pict.IndexOf(sender)
        ' Every repaint rebuilds all data and layout from Form1.drivecon, so a paint always shows
        ' current source values.
        graphparameterset()
        picpaint(e, plotsort(n), frame(n), curve(n), overpic(n), picrange(n), manyplot(n), gmargin(n))
    End Sub


    Private Sub graphparameterset()
        For j = 0 To (numpic - 1)
            ReDim title(j)(1)
            ReDim unit(j)(1)
        Next
        '軸一全メモリの最大値，最小値（TRUEであれば固定FALSEであれば変動），軸タイトル
        title(0)(0) = Form1.msg(0)("form4_time")
        manyplot(0) = True
        gmargin(0) = 2

        '時間ごとのチャートを描く
        npen(0) = {0, 1, 2, 3, 4, 5, 6}
        ReDim plotname(0)(6)
        ReDim x(0)(1)
        ReDim x(0)(0)(6)
        ReDim x(0)(1)(6)
        For i = 0 To 6
            plotname(0)(i) = Form1.msg(0)("ytitle" & i).Replace(vbCr, vbCrLf)
        Next


        'x(npic)(0:1)() 1つのlayerに於ける軸の数*2が入る
        ' x(npic)(0:1)(0 to 軸のレイヤー数-1)() 軸のレイヤー数と軸の数が入る
        ' x(npic)(0:1)(0 to 軸のレイヤー数-1)(0 to 軸の数-1)() 軸の数とデータの数が入る
        Dim drive As String()() = Form1.drivecon
        Dim datasortset(6) As List(Of Double)
        Dim dataset(6) As List(Of Double)
        For k = 0 To 6
            datasortset(k) = New List(Of Double)
            dataset(k) = New List(Of Double)
            For n = 0 To drive(0).Count - 1
                ' Rows whose series value is not numeric are skipped, so each series keeps only
                ' its own valid points.
                If IsNumeric(drive(k + 1)(n)) Then
                    ' Series 6 is drawn as a step line. Before each new point, a point at the new
                    ' X with the previous Y is added. For example, X {0,1,2} with Y {5,"",8}
                    ' becomes X {0,2,2} and Y {5,5,8}.
                    If k = 6 And datasortset(k).Count <> 0 Then
                        datasortset(k).Add(drive(0)(n))
                        dataset(k).Add(dataset(k).Last)
                    End If
                    datasortset(k).Add(drive(0)(n))
                    dataset(k).Add(drive(k + 1)(n))
                Else
                    ' If the last row is not numeric, the last step value is carried out to the
                    ' final X so the step reaches the end of the time range.
                    If k = 6 And n = drive(0).Count - 1 And datasortset(k).Count <> 0 Then
                        datasortset(k).Add(drive(0)(n))
                        dataset(k).Add(dataset(k).Last)
                    End If
                End If
            Next
            ' A series with no numeric rows gets a single (0,0) point, so later code never sees an
            ' empty array.
            If datasortset(k).Count = 0 Then
                datasortset(k).Add(0)
                dataset(k).Add(0)
            End If
            x(0)(0)(k) = datasortset(k).ToArray
            x(0)(1)(k) = dataset(k).ToArray
        Next
        ' Pairs of -1 reset the mouse zoom range on every rebuild.
        mouserange(0) = {-1, -1}
        mouserange(1) = {-1, -1}

        For i = 0 To numpic - 1
            readplot(i) = -1
            ReDim axisrange(i)(1)
            ' Caption ranges and curve bitmaps are sized per series (seven), while the
            ' axis-related arrays hold two entries, one for X and one for Y.
            ReDim caprange(i)(npen(i).Count - 1)
            ReDim picrange(i)(1)
            ReDim axistag(i)(1)
            ReDim logtag(i)(1)
            ReDim newrange(i)(1)
            ReDim plotsort(i)(npen(i).Count - 1)
            ReDim dpix(i)(1)
            ReDim addline(i)(1)
            ReDim curve(i)(npen(i).Count - 1)
            For l = 0 To 1
                ReDim axisrange(i)(l)(1)
                ReDim picrange(i)(l)(1)
                ReDim newrange(i)(l)(1)
                ReDim addline(i)(l)(1)
                For k = 0 To 1
                    ReDim axisrange(i)(l)(k)(1)
                Next
            Next

            ' x(i)(0) has one entry per series, so plotsort starts as the identity order 0 to 6.
            For n = 0 To x(i)(0).Count - 1
                plotsort(i)(n) = n
                ReDim caprange(i)(n)(1)
                For k = 0 To 1
                    ReDim caprange(i)(n)(k)(1)
                Next
            Next
        Next
        For i = 0 To numpic - 1
            graphredraw(i)
        Next

    End Sub
    Private Sub graphredraw(ByVal npic As Integer)
        Call graphdraw(manyplot(npic), npic, x(npic), plotname(npic), title(npic), npen(npic), frame(npic), curve(npic), overpic(npic), axisrange(npic), caprange(npic), picrange(npic), dpix(npic), addline(npic), axistag(npic), logtag(npic), newrange(npic), pix, gmargin(npic))
    End Sub
End Class
