Imports System.IO
Imports System.Threading
Imports Mono.Data.Sqlite

''' <summary>
''' What every test needs: a data folder made from the shipped schema with the registry values
''' pointing at it (as install.sh does), one UI thread that the program's forms live on, a way
''' to press the buttons of the modal boxes the program shows, and reads of the databases.
''' </summary>
Public Module Harness

    Private uiThread As Thread
    Private marshal As Control
    Public Folder As String

    ''' <summary>A fresh data folder: sosdft.mdb, estimate.mdb, Default.est and the HKCU values.</summary>
    Public Function NewDataFolder() As String
        Folder = Path.Combine(Path.GetTempPath(), "zn" & Guid.NewGuid().ToString("N").Substring(0, 8)) & "/"
        Directory.CreateDirectory(Folder)
        Dim data As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data")
        RunSql(Folder & "sosdft.mdb", File.ReadAllText(Path.Combine(data, "sosdft.sql")))
        RunSql(Folder & "Default.est", File.ReadAllText(Path.Combine(data, "items.sql")))
        RunSql(Folder & "estimate.mdb", File.ReadAllText(Path.Combine(data, "estimate.sql")) &
               "INSERT INTO defaults (FileName, Path) VALUES ('Default.est', '" & Folder & "Default.est');")
        Microsoft.Win32.Registry.SetValue("HKEY_CURRENT_USER\Software\ZalveNex\Path", "FullPath", Folder)
        Microsoft.Win32.Registry.SetValue("HKEY_CURRENT_USER\Software\ZalveNex", "Estimate-Lite", Folder & "estimate.mdb")
        Return Folder
    End Function

    Public Sub RunSql(ByVal file As String, ByVal sql As String, ByVal ParamArray values() As Object)
        Using cn As New SqliteConnection("Data Source=" & file)
            cn.Open()
            Using cmd As New SqliteCommand(sql, cn)
                For Each v In values
                    cmd.Parameters.Add(New SqliteParameter() With {.Value = v})
                Next
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>The first column of the first row, or Nothing.</summary>
    Public Function Scalar(ByVal file As String, ByVal sql As String, ByVal ParamArray values() As Object) As Object
        Using cn As New SqliteConnection("Data Source=" & file)
            cn.Open()
            Using cmd As New SqliteCommand(sql, cn)
                For Each v In values
                    cmd.Parameters.Add(New SqliteParameter() With {.Value = v})
                Next
                Dim r = cmd.ExecuteScalar()
                If IsDBNull(r) Then Return Nothing
                Return r
            End Using
        End Using
    End Function

    ''' <summary>Runs the action on the one UI thread and waits for it; its exception is rethrown.</summary>
    Public Sub OnUi(ByVal action As Action)
        If uiThread Is Nothing Then
            Dim ready As New ManualResetEvent(False)
            uiThread = New Thread(Sub()
                                      marshal = New Control()
                                      marshal.CreateControl()
                                      Dim h = marshal.Handle
                                      ready.Set()
                                      Application.Run()
                                  End Sub)
            uiThread.IsBackground = True
            uiThread.SetApartmentState(ApartmentState.STA)
            uiThread.Start()
            ready.WaitOne()
        End If
        Dim failure As Exception = Nothing
        Dim done As New ManualResetEvent(False)
        marshal.BeginInvoke(Sub()
                                Try
                                    action()
                                Catch ex As Exception
                                    failure = ex
                                Finally
                                    done.Set()
                                End Try
                            End Sub)
        If Not done.WaitOne(TimeSpan.FromSeconds(120)) Then
            ' A box that nobody answers would stop the whole run: close the modal ones until the action returns.
            Do
                marshal.BeginInvoke(Sub()
                                        For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToList()
                                            f.Close()
                                        Next
                                    End Sub)
            Loop Until done.WaitOne(2000)
            Throw New TimeoutException("A modal box was left open on the UI thread")
        End If
        If failure IsNot Nothing Then Throw New Exception("On the UI thread: " & failure.ToString(), failure)
    End Sub

    Public Function OnUi(Of T)(ByVal f As Func(Of T)) As T
        Dim result As T
        OnUi(Sub() result = f())
        Return result
    End Function

    ''' <summary>
    ''' Presses, in order, the buttons whose text starts with each answer, in the modal boxes that
    ''' the program shows next (MsgBox, dialogs). An answer "file:PATH" types PATH as the file name
    ''' of the next file dialog and presses Open or Save. Call it on the UI thread before the action.
    ''' </summary>
    Public Sub Answer(ByVal ParamArray answers() As String)
        Dim queue As New Queue(Of String)(answers)
        Dim t As New System.Windows.Forms.Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               If queue.Count = 0 Then t.Stop() : Return
                               For Each f As Form In Application.OpenForms
                                   If f.Modal Then
                                       If queue.Peek().StartsWith("file:") Then
                                           Dim label = AllControls(f).OfType(Of Label)().FirstOrDefault(Function(l) l.Text = "File name:")
                                           If label Is Nothing Then Continue For
                                           Dim box = AllControls(f).OfType(Of ComboBox)().OrderBy(Function(c) Math.Abs(c.Top - label.Top)).First()
                                           box.Text = queue.Dequeue().Substring(5)
                                           AllControls(f).OfType(Of Button)().First(Function(b) b.Text = "Open" OrElse b.Text = "Save").PerformClick()
                                           Return
                                       End If
                                       For Each b In AllControls(f).OfType(Of Button)()
                                           If b.Text.Replace("&", "").StartsWith(queue.Peek(), StringComparison.OrdinalIgnoreCase) Then
                                               queue.Dequeue()
                                               b.PerformClick()
                                               Return
                                           End If
                                       Next
                                   End If
                               Next
                           End Sub
        t.Start()
    End Sub

    ''' <summary>
    ''' Types text into the next modal box (InputBox: its text box; file dialogs: the file name
    ''' box) and presses its button.
    ''' </summary>
    Public Sub Fill(ByVal text As String, ByVal button As String)
        Dim t As New System.Windows.Forms.Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms
                                   If f.Modal Then
                                       t.Stop()
                                       Dim box As Control = AllControls(f).FirstOrDefault(Function(x) x.GetType() Is GetType(ComboBox) AndAlso CType(x, ComboBox).DropDownStyle = ComboBoxStyle.DropDown)
                                       If box Is Nothing Then box = AllControls(f).OfType(Of TextBox)().First(Function(x) x.Visible)
                                       box.Text = text
                                       AllControls(f).OfType(Of Button)().First(Function(x) x.Text.Replace("&", "").StartsWith(button)).PerformClick()
                                       Return
                                   End If
                               Next
                           End Sub
        t.Start()
    End Sub

    Public Function AllControls(ByVal c As Control) As IEnumerable(Of Control)
        Dim list As New List(Of Control)
        For Each child As Control In c.Controls
            list.Add(child)
            list.AddRange(AllControls(child))
        Next
        Return list
    End Function

    ''' <summary>
    ''' Shows the main window as the start does (call it on the UI thread); a window left by an
    ''' earlier test is only hidden, so its Load runs again.
    ''' </summary>
    Friend Function ShowMain() As Estimating_Lite.ZalveNex
        Dim main = Global.Estimating_Lite.My.MyProject.Forms.ZalveNex
        If main.Created Then main.GetType().GetMethod("OnLoad", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(main, New Object() {EventArgs.Empty})
        main.Show()
        Return main
    End Function

    ''' <summary>
    ''' Closes every open form so the next test starts clean; the main window is only hidden, since
    ''' closing it ends the program (its FormClosed calls End).
    ''' </summary>
    Public Sub CloseAll()
        OnUi(Sub()
                 For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                     If TypeOf f Is Estimating_Lite.ZalveNex Then f.Hide() Else f.Dispose()
                 Next
             End Sub)
    End Sub

End Module
