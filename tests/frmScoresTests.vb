''' <summary>
''' Drives the real frmScores with the current folder set to a new temporary one.
''' </summary>
Public Class frmScoresTests
    Implements IDisposable

    ''' <summary>
    ''' Captured by the field initializer, which runs before Sub New changes the current folder, so
    ''' Dispose can put it back.
    ''' </summary>
    Private ReadOnly startFolder As String = Directory.GetCurrentDirectory()
    ''' <summary>
    ''' Only a random name here; the folder itself is created in Sub New.
    ''' </summary>
    Private ReadOnly tempFolder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())

    Public Sub New()
        Directory.CreateDirectory(tempFolder)
        ' From here on the relative path "scores.dat" resolves inside the temporary folder.
        Directory.SetCurrentDirectory(tempFolder)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The current folder is restored before the delete, so the temporary folder is no longer
        ' in use when it and its files are removed.
        Directory.SetCurrentDirectory(startFolder)
        Directory.Delete(tempFolder, True)
    End Sub

    <Fact>
    Public Sub ListsScoresBestFirstComparedAsNumbers()
        ' Fields are separated by Chr(2) with the score third. As text the descending order would
        ' be 95, 7, 1500, 120, so only a numeric sort gives 1500, 120, 95, 7.
        File.WriteAllLines("scores.dat", {"Ann" & Chr(2) & "x" & Chr(2) & "120" & Chr(2), "Bob" & Chr(2) & "y" & Chr(2) & "95" & Chr(2),
                                          "Cid" & Chr(2) & "z" & Chr(2) & "1500" & Chr(2), "Dee" & Chr(2) & "w" & Chr(2) & "7" & Chr(2)})
        Using frm As New frmScores
            frm.Show()
            Dim scoreList = DirectCast(frm.Controls("scoreList"), ListBox)
            ' Each entry is the rank, a dot, padding, the score zero-padded to six digits, " - "
            ' and the name.
            Assert.Equal({"1.    001500 - Cid", "2.    000120 - Ann", "3.    000095 - Bob", "4.    000007 - Dee"}, scoreList.Items.Cast(Of String)())
        End Using
    End Sub

    <Fact>
    Public Sub ClosesScoresFileWhenALineIsBad()
        ' The line has only three fields, ends in a line feed and has no trailing Chr(2).
        File.WriteAllText("scores.dat", "Ann" & Chr(2) & "x" & Chr(2) & "120" & vbLf)
        Dim loadError As Exception = Nothing
        ' Records the load exception routed to Application.ThreadException instead of letting it
        ' escape the test.
        Dim onError As Threading.ThreadExceptionEventHandler = Sub(sender, e) loadError = e.Exception
        AddHandler Application.ThreadException, onError
        Using frm As New frmScores
            frm.Show()
        End Using
        RemoveHandler Application.ThreadException, onError
        Assert.IsType(Of ArgumentException)(loadError)
        ' FileShare.None makes Open throw while any handle is still open, so this proves the form
        ' released the file.
        File.Open("scores.dat", FileMode.Open, FileAccess.ReadWrite, FileShare.None).Close()
    End Sub

    <Fact>
    Public Sub ShowsErrorBoxWhenScoresFileIsMissing()
        Dim boxSeen As Boolean = False
        Using boxWatcher As New Timer With {.Interval = 100}
            ' Runs during Show, taking the first open form that is not frmScores, recording its
            ' caption and closing it so Show can return.
            AddHandler boxWatcher.Tick, Sub()
                                            For Each openForm As Form In Application.OpenForms
                                                If Not TypeOf openForm Is frmScores Then
                                                    boxSeen = openForm.Text = "High Score Error"
                                                    openForm.Close()
                                                    Exit For
                                                End If
                                            Next
                                        End Sub
            boxWatcher.Start()
            Using frm As New frmScores
                frm.Show()
                Assert.True(boxSeen)
                Assert.Empty(DirectCast(frm.Controls("scoreList"), ListBox).Items)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub CloseButtonClosesTheForm()
        ' An empty file lets the load succeed with no scores and no error box.
        File.WriteAllText("scores.dat", "")
        Dim closed As Boolean = False
        Using frm As New frmScores
            AddHandler frm.FormClosed, Sub() closed = True
            frm.Show()
            DirectCast(frm.Controls("Button1"), Button).PerformClick()
            Assert.True(closed)
        End Using
    End Sub

End Class
