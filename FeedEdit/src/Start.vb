Module Start
    ' Runs the menu editor, or the feeds.xml editor when started with /feeds.
    Sub Main(ByVal args() As String)
        If args.Length > 0 AndAlso args(0) = "/feeds" Then
            Application.Run(New Form1)
        Else
            Application.Run(New EditFeeds)
        End If
    End Sub
End Module
