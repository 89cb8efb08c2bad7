<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the main form as the program does and answers its dialogs, which Mono shows as
''' managed forms, from a timer.
''' </summary>
Friend Module Driver

    Friend ReadOnly Folder As String = New IEBUrlBuilder.CommonApplicationData().ApplicationFolderPath
    Friend ReadOnly Stubs As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../stubs"))
    Private ReadOnly m_answers As New Queue(Of Tuple(Of String, String))
    Friend ReadOnly Dialogs As New List(Of String)
    Private WithEvents m_timer As New Timer With {.Interval = 50}

    ''' <summary>Empties the program folder and puts every setting back to its default.</summary>
    Friend Sub Clean()
        ' Mono's file dialog opens in the folder it remembers in ~/.mono/mwf_config. A folder that is
        ' gone, or that holds images, hangs it under the test host; without the file it opens in
        ' the current folder.
        Dim dialogMemory = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), ".mono", "mwf_config")
        If File.Exists(dialogMemory) Then File.Delete(dialogMemory)
        For Each f In Directory.GetFiles(Folder)
            File.Delete(f)
        Next
        Settings.Default.Reset()
        Settings.Default.VersionWebFile = "http://127.0.0.1:9/none.txt"
        Settings.Default.Save()
        Dialogs.Clear()
        m_answers.Clear()
    End Sub

    Friend Function Start() As Form1
        Dim f As New Form1()
        f.Show()
        Pump(400)
        Return f
    End Function

    ''' <summary>Starts on an empty program folder with default settings, on the given tab.</summary>
    Friend Function StartOnTab(index As Integer) As Form1
        Clean()
        Dim f = Start()
        f.TabControl1.SelectedIndex = index
        Return f
    End Function

    ''' <summary>The end date that All Available sends: the day after today (UTC).</summary>
    Friend Function Tomorrow() As String
        Return Date.UtcNow.AddDays(1).ToString("yyyy-MM-dd")
    End Function

    ''' <summary>The four bound boxes: minimum and maximum latitude, then longitude.</summary>
    Friend Function Bounds(f As Form1) As String()
        Return {f.txtLatMin.Text, f.txtLatMax.Text, f.txtLonMin.Text, f.txtLonMax.Text}
    End Function

    ''' <summary>Closes the form as a user does, so FormClosing saves what it saves.</summary>
    Friend Sub Close(f As Form1)
        f.Close()
        Pump(100)
        f.Dispose()
    End Sub

    Friend Sub Pump(ms As Integer)
        Dim until = Date.Now.AddMilliseconds(ms)
        Do While Date.Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>Queues the answer to the next dialog: text for its entry box, then the button.</summary>
    Friend Sub Answer(button As String, Optional text As String = Nothing)
        m_answers.Enqueue(Tuple.Create(button, text))
        m_timer.Start()
    End Sub

    Private Sub Tick(sender As Object, e As EventArgs) Handles m_timer.Tick
        Dim dlg = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(x) Not TypeOf x Is Form1 AndAlso x.Visible)
        If dlg Is Nothing OrElse m_answers.Count = 0 Then Return
        Dim a = m_answers.Dequeue()
        If m_answers.Count = 0 Then m_timer.Stop()
        Dim ctls = All(dlg).ToList()
        Dialogs.Add(dlg.Text)
        If a.Item2 IsNot Nothing Then ctls.First(Function(c) TypeOf c Is TextBox OrElse (TypeOf c Is ComboBox AndAlso CType(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDown)).Text = a.Item2
        CType(ctls.First(Function(c) TypeOf c Is Button AndAlso c.Text.Replace("&", "") = a.Item1), Button).PerformClick()
    End Sub

    Private Iterator Function All(c As Control) As IEnumerable(Of Control)
        For Each child As Control In c.Controls
            Yield child
            For Each grand In All(child)
                Yield grand
            Next
        Next
    End Function

End Module
