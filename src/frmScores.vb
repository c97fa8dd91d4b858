Imports System.IO

Public Class frmScores

    ''' <summary>
    ''' Close the form when Close button is clicked
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Display a sorted score list in decreasing order
    ''' </summary>
    Private Sub frmScores_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Const scoreFile As String = "scores.dat"
        Const maxScores As Integer = 999
        Dim inBuff As String
        ' Holds at most 1000 lines, indexes 0 to 999.
        Dim tmpScores(maxScores) As String
        Dim sName As String
        Dim sScore As String
        Dim scoreCount As Integer
        Dim fLeft As Integer
        Dim fRight As Integer

        scoreCount = 0
        ListBox1.Items.Clear()
        scoreList.Items.Clear()

        'open a data stream if we can
        If File.Exists(scoreFile) Then
            Dim iCtr As Integer
            Using sr As New StreamReader(scoreFile)
                'Read all entries into memory and rearrange their fields
                inBuff = sr.ReadLine()
                Do While Not inBuff Is Nothing
                    fLeft = InStr(1, inBuff, Chr(2))
                    fLeft = InStr(fLeft + 1, inBuff, Chr(2))
                    fRight = InStr(fLeft + 1, inBuff, Chr(2))
                    ' Fields are split by Chr(2). The third field moves to the front, so "Ann|x|120|"
                    ' becomes "120|Ann|x|" (| is Chr(2)). A line with fewer than three separators
                    ' gives Mid a negative length, which throws.
                    tmpScores(scoreCount) = Mid(inBuff, fLeft + 1, fRight - (fLeft + 1)) & Chr(2) & Mid(inBuff, 1, fLeft)
                    scoreCount += 1
                    inBuff = sr.ReadLine()
                Loop
            End Using

            'Seperate scores
            For iCtr = 0 To scoreCount - 1
                fLeft = InStr(1, tmpScores(iCtr), Chr(2))
                fRight = InStr(fLeft + 1, tmpScores(iCtr), Chr(2))
                sName = Mid(tmpScores(iCtr), fLeft + 1, fRight - (fLeft + 1))
                sScore = Strings.Left(tmpScores(iCtr), fLeft - 1)
                ' Zero-padding to six digits lets the sorted hidden ListBox1 order scores as
                ' numbers: 95 becomes "000095" and sorts before "000120".
                ListBox1.Items.Add(Format(CInt(sScore), "00000#") & " - " & sName)
            Next

            'Copy the data to the listbox in descending order
            Dim lineNum As Integer
            Dim linVal As String
            lineNum = 1
            ' ListBox1 sorts ascending, so walking it backwards puts the best score first.
            For iCtr = ListBox1.Items.Count - 1 To 0 Step -1
                linVal = lineNum & "."
                scoreList.Items.Add(linVal.PadRight(6) & ListBox1.Items.Item(iCtr))
                lineNum += 1
            Next

        Else
            'Inform user of error
            MsgBox("Unable to access high score file!" & vbCrLf & vbCrLf & "Note that score saving is disabled until file access is granted.", MsgBoxStyle.Critical Or MsgBoxStyle.SystemModal, "High Score Error")
        End If
        'Focus the score list once loading is done
        Timer1.Enabled = True
    End Sub

    'Ignore keypresses
    Private Sub txtScore_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        e.Handled = True
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' This is a one-shot timer, so focus is set only once, after Load has finished.
        Timer1.Enabled = False
        scoreList.Focus()
    End Sub

End Class
