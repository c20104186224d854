Public Class frmMain

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The grid shows dt through dv, and its columns take their names from dt's, which
        ' frmCDDB reads and writes by name.
        dt = New DataTable
        For Each sColumn As String In New String() {"Path", "Filename", "Artist", "Title", "Track", "Album", "Year", "Genre", "Comments", "Bitrate", "Duration", "V1", "V2", "Errors", "Warnings"}
            dt.Columns.Add(sColumn)
        Next
        dv = New DataView(dt)
        grdTag.DataSource = dv

    End Sub

End Class
