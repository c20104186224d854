<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Copies of the silent test MP3, and WheelTag's settings as the tests need them. The tests run
''' one at a time, since the program's forms, its wt and its settings are shared.
''' </summary>
Friend Module TestFiles

    Friend Function NewFolder() As String
        Dim sFolder As String = IO.Path.Combine(IO.Path.GetTempPath, IO.Path.GetRandomFileName)
        IO.Directory.CreateDirectory(sFolder)
        Return sFolder
    End Function

    ''' <summary>
    ''' A copy of silence.mp3 named sName, in sFolder or else in a new folder.
    ''' </summary>
    Friend Function NewMp3(ByVal sName As String, Optional ByVal sFolder As String = Nothing) As String
        Dim sFile As String = IO.Path.Combine(If(sFolder, NewFolder()), sName)
        IO.File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "silence.mp3"), sFile)
        Return sFile
    End Function

    ''' <summary>
    ''' WheelTag's settings, all back at their defaults (no cleaning), so that only what a test
    ''' turns on applies.
    ''' </summary>
    Friend Function DefaultSettings() As WheelTag.My.MySettings
        Dim settings As WheelTag.My.MySettings = WheelTag.My.MySettings.Default
        ' Set one by one, since Mono's Reset leaves the values that an earlier run saved.
        For Each setting As Configuration.SettingsProperty In settings.Properties
            settings(setting.Name) = Convert.ChangeType(setting.DefaultValue, setting.PropertyType)
        Next
        Return settings
    End Function

    ''' <summary>
    ''' The program's main window, its default instance as frmCDDB finds it, shown and reading
    ''' sFolder.
    ''' </summary>
    Friend Function MainReading(ByVal sFolder As String) As frmMain
        Dim frm As frmMain = WheelTag.My.MyProject.Forms.frmMain
        frm.Show()
        frm.chkSubfolders.Checked = False
        wt.SearchPath = sFolder
        frm.ReadFolder()
        Return frm
    End Function

    ''' <summary>
    ''' Clicks button, which shows a dialog of type T; once it is open, act runs on it, and the
    ''' dialog is closed if act left it open. What act throws is thrown here, as is a dialog that
    ''' never opened.
    ''' </summary>
    Friend Sub ClickAndHandle(Of T As Form)(ByVal button As Button, ByVal act As Action(Of T))
        Dim failure As New Exception("No " & GetType(T).Name & " was shown")
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                Dim frm As T = Application.OpenForms.OfType(Of T)().FirstOrDefault
                If frm Is Nothing Then Exit Sub
                timer.Stop()
                Try
                    failure = Nothing
                    act(frm)
                Catch ex As Exception
                    failure = ex
                Finally
                    If frm.Visible Then frm.Close()
                End Try
            End Sub
        timer.Start()
        button.PerformClick()
        timer.Dispose()
        If failure IsNot Nothing Then Throw failure
    End Sub

    ''' <summary>
    ''' Runs act, closing each message box that it shows, and gives the boxes' captions.
    ''' </summary>
    Friend Function MessageBoxCaptions(ByVal act As Action) As String()
        Dim captions As New List(Of String)
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                For Each box As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal).ToArray
                    captions.Add(box.Text)
                    box.Close()
                Next
            End Sub
        timer.Start()
        Try
            act()
        Finally
            timer.Dispose()
        End Try
        Return captions.ToArray
    End Function

End Module
