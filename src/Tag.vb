''' <summary>
''' One file's tag as WheelTag reads and writes it. A field that is Nothing is left as it is on the
''' file by WheelTag.WriteTag.
''' </summary>
Public Class Tag

    Public Property Artist As String
    Public Property Title As String
    Public Property Album As String
    Public Property Genre As String
    Public Property Comments As String
    Public Property TrackNum As Nullable(Of Short)
    Public Property Year As Nullable(Of Short)
    ''' <summary>
    ''' In kbit/s, as text.
    ''' </summary>
    Public Property Bitrate As String
    ''' <summary>
    ''' "mm:ss:ms".
    ''' </summary>
    Public Property Duration As String
    ''' <summary>
    ''' "Y" when the file has an ID3v1 tag, else empty.
    ''' </summary>
    Public Property HasV1Tag As String
    Public Property HasV2Tag As String
    Public Property Errors As String
    Public Property Warnings As String
    ''' <summary>
    ''' Unsynchronised lyrics.
    ''' </summary>
    Public Property LyricsUS As String
    ''' <summary>
    ''' Synchronised lyrics, one "position|lyric" entry a line, the position in milliseconds.
    ''' </summary>
    Public Property LyricsS As New ArrayList

End Class
