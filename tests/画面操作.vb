Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the program's windows as a user does: drops files, clicks, and answers the modal windows
''' (message boxes, file dialogs) that a click opens, so that no test waits on a person.
''' </summary>
Friend Module 画面操作

    Friend ReadOnly 設定 As ファミコン音楽V2.My.MySettings = ファミコン音楽V2.My.MySettings.Default

    ''' <summary>The samples/ folder of the repository.</summary>
    Friend Function サンプル(名前 As String) As String
        Dim dir As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until Directory.Exists(Path.Combine(dir, "samples"))
            dir = Path.GetDirectoryName(dir.TrimEnd(Path.DirectorySeparatorChar))
        Loop
        Return Path.Combine(dir, "samples", 名前)
    End Function

    Friend Function 作業フォルダ() As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), "v2test-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Return dir
    End Function

    ''' <summary>
    ''' Settings as a first run has them, but with NSF作成 saving into the given folder.
    ''' </summary>
    Friend Sub 設定初期化(保存フォルダ As String)
        設定.保存フォルダ選択_M = (保存フォルダ Is Nothing)
        設定.保存フォルダ名_M = If(保存フォルダ, "")
        設定.保存ファイル名_M = True
        設定.ファイル語尾_拡張音源_M = False
        設定.ファイル語尾_PCM_M = False
        設定.ファイル語尾_BGM_M = False
        設定.ファイル語尾_曲数1_M = False
        設定.ファイル語尾_曲数2_M = True
        設定.コピーライト_M = 0
    End Sub

    ''' <summary>A shown main window, as the program starts it.</summary>
    Friend Function 起動() As ファミコン音楽V2.Form1
        Dim f As New ファミコン音楽V2.Form1
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>Closes every window the test left open.</summary>
    Friend Sub 全部閉じる()
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            f.Dispose()
        Next
        Application.DoEvents()
    End Sub

    ''' <summary>Raises a protected On... event method, as the window system would.</summary>
    Friend Sub イベント(対象 As Control, メソッド As String, 引数 As EventArgs)
        GetType(Control).GetMethod(メソッド, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(対象, New Object() {引数})
    End Sub

    ''' <summary>Drops one file on a window: DragEnter, then DragDrop.</summary>
    Friend Sub ドロップ(対象 As Control, ファイル As String)
        Dim e As New DragEventArgs(New DataObject(DataFormats.FileDrop, New String() {ファイル}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.None)
        イベント(対象, "OnDragEnter", e)
        Assert.Equal(DragDropEffects.Copy, e.Effect)
        イベント(対象, "OnDragDrop", e)
    End Sub

    ''' <summary>
    ''' Runs 操作 and answers the modal windows it opens, in order, with 応答; any further one is
    ''' closed. Returns the captions of the modal windows seen. An answer that fails closes its
    ''' window, and its failure is raised once 操作 has returned.
    ''' </summary>
    Friend Function 応答して実行(操作 As Action, ParamArray 応答() As Action(Of Form)) As List(Of String)
        Dim 見出し As New List(Of String)
        Dim 済み As New HashSet(Of Form)
        Dim 失敗 As Exception = Nothing
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick,
            Sub()
                For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    If f.Modal AndAlso f.Visible AndAlso 済み.Add(f) Then
                        見出し.Add(f.Text)
                        If 見出し.Count > 応答.Length Then
                            f.Close()
                            Continue For
                        End If
                        ' Answered from the window's own loop, so that a window the answer opens is
                        ' answered in turn by the next tick.
                        Dim 答え As Action(Of Form) = 応答(見出し.Count - 1)
                        f.BeginInvoke(New MethodInvoker(
                            Sub()
                                Try
                                    答え(f)
                                Catch ex As Exception
                                    失敗 = If(失敗, ex)
                                    f.Close()
                                End Try
                            End Sub))
                    End If
                Next
            End Sub
        t.Start()
        Try
            操作()
        Finally
            t.Stop()
            t.Dispose()
        End Try
        If 失敗 IsNot Nothing Then Throw 失敗
        Return 見出し
    End Function

    ''' <summary>Answers a file dialog: keeps the name it suggests and saves into 保存先.</summary>
    Friend Function 保存(保存先 As String) As Action(Of Form)
        Return Sub(f)
                   Dim 名前 As ComboBox = 子孫(f).OfType(Of ComboBox)().First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown)
                   名前.Text = Path.Combine(保存先, 名前.Text)
                   f.AcceptButton.PerformClick()
               End Sub
    End Function

    ''' <summary>Answers a window with its default button (OK, Yes).</summary>
    Friend ReadOnly 既定ボタン As Action(Of Form) = Sub(f) f.AcceptButton.PerformClick()

    Friend Function 子孫(c As Control) As List(Of Control)
        Dim 一覧 As New List(Of Control)
        For Each k As Control In c.Controls
            一覧.Add(k)
            一覧.AddRange(子孫(k))
        Next
        Return 一覧
    End Function

End Module

''' <summary>
''' Tests that start from the shown main window, with NSF作成 saving into 出力.
''' </summary>
Public MustInherit Class 主画面テスト
    Implements IDisposable

    Protected ReadOnly 出力 As String = 作業フォルダ()
    Protected ReadOnly f As ファミコン音楽V2.Form1

    Protected Sub New()
        設定初期化(出力)
        f = 起動()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        全部閉じる()
        Directory.Delete(出力, True)
    End Sub

End Class
