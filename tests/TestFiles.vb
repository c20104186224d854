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
        WheelTag.My.MySettings.Default.Reset()
        Return WheelTag.My.MySettings.Default
    End Function

End Module
