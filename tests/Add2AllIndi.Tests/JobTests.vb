''' <summary>
''' The form's other jobs that run without a dialog: edit, compare, help, new and the ini round
''' trip of Close.
''' </summary>
Public Class JobTests
    Inherits FormTestBase

    Private Function FilledForm() As FrmAdd2AllIndi
        Return NewForm(WriteFile("tree.ged", "0 HEAD", "1 CHAR UTF-8", "0 @I1@ INDI", "0 TRLR"),
                       WriteFile("indi.txt", "1 NOTE n"), WriteFile("gedblock.txt", "0 @N1@ NOTE g"))
    End Function

    ''' <summary>
    ''' Puts into the form's field a program that appends its arguments to "&lt;field&gt;.out", standing
    ''' in for an editor or diff tool.
    ''' </summary>
    Private Function Recorder(oFrm As FrmAdd2AllIndi, sField As String) As String
        ' The script is named after the field and appends all its arguments as one line to
        ' "<script>.out" ($0 is the script's own path). The chmod makes it runnable by
        ' Process.Start, so these tests need sh and chmod.
        Dim sFile As String = WriteFile(sField, "#!/bin/sh", "echo ""$@"" >> ""$0.out""")
        Process.Start("chmod", "+x " & sFile).WaitForExit()
        SetField(oFrm, sField, sFile)
        Return sFile
    End Function

    ''' <summary>
    ''' The recorded programs run as separate processes. Recorded therefore polls up to 100 times at
    ''' 100 ms (about 10 seconds) until the file has iLines lines. If the file never appears,
    ''' ReadAllLines throws.
    ''' </summary>
    Private Shared Function Recorded(sProgram As String, iLines As Integer) As String()
        Dim sOut As String = sProgram & ".out"
        For i As Integer = 1 To 100
            If File.Exists(sOut) AndAlso File.ReadAllLines(sOut).Length >= iLines Then Exit For
            Threading.Thread.Sleep(100)
        Next
        ' Sorting makes the check independent of the order in which the processes finished.
        Return File.ReadAllLines(sOut).OrderBy(Function(s) s).ToArray()
    End Function

    <Fact>
    Public Sub EditButtonsOpenTheirFilesInGedOrLogEditor()
        Dim oFrm As FrmAdd2AllIndi = FilledForm()
        Dim sGedEdit As String = Recorder(oFrm, "sGedTxtEdit"), sLogEdit As String = Recorder(oFrm, "sLogTxtEdit")
        ' The expected outcome is the original and new ged files in the ged editor, and the two
        ' block files and the log in the log editor. Each list is compared in sorted order.
        For Each sButton As String In {"CmdEditGed_Click", "CmdEditTxtN_Click", "CmdEditIndiBlock_Click",
                                       "CmdEditGedBlock_Click", "CmdEditLog_Click"}
            Click(oFrm, sButton)
        Next
        Assert.Equal({Path.Combine(sDir, "tree.ged"), Path.Combine(sDir, "tree_aai.ged")}, Recorded(sGedEdit, 2))
        Assert.Equal({Path.Combine(sDir, "gedblock.txt"), Path.Combine(sDir, "indi.txt"), Path.Combine(sDir, "tree_aai.log")},
                     Recorded(sLogEdit, 3))
    End Sub

    <Fact>
    Public Sub CompareNeedsBothFilesThenStartsEachToolWithOriginalAndResult()
        Dim oFrm As FrmAdd2AllIndi = FilledForm()
        ' With no converted file yet, compare only reports that a file is missing.
        Click(oFrm, "CmdWinMerge_Click")
        Assert.Equal(" At least 1 of the 2 ged-files missing", oFrm.tssLabel.Text)
        ' With a WinMerge path that does not exist, a conversion leaves the compare button
        ' disabled. After Recorder installs an existing program, the next Start enables it.
        SetField(oFrm, "sWinMergePath", Path.Combine(sDir, "WinMergeU.exe"))
        Click(oFrm, "CmdStart_Click")
        Assert.False(oFrm.cmdWinMerge.Enabled)

        Dim sWinMerge As String = Recorder(oFrm, "sWinMergePath"), sDiffMerge As String = Recorder(oFrm, "sDiffMergePath")
        Click(oFrm, "CmdStart_Click")
        Assert.True(oFrm.cmdWinMerge.Enabled)
        Click(oFrm, "CmdWinMerge_Click")
        Click(oFrm, "CmdDiffMerge_Click")
        ' Each tool gets the original and the result as two arguments, which echo joins with one
        ' space.
        Dim sPair As String = Path.Combine(sDir, "tree.ged") & " " & Path.Combine(sDir, "tree_aai.ged")
        Assert.Equal({sPair}, Recorded(sWinMerge, 1))
        Assert.Equal({sPair}, Recorded(sDiffMerge, 1))
    End Sub

    <Fact>
    Public Sub HelpWithoutPdfNamesTheMissingFile()
        Dim oFrm As FrmAdd2AllIndi = FilledForm()
        ' Both folders point to the test folder. The expected path is built with a backslash and
        ' names the English pdf.
        SetField(oFrm, "sAppDir", sDir)
        SetField(oFrm, "sIniDir", sDir)
        Click(oFrm, "CmdHilfe_Click")
        Assert.Equal(" " & sDir & "\Add2AllIndi_e.pdf not found", oFrm.tssLabel.Text)
    End Sub

    <Fact>
    Public Sub NewEmptiesTheForm()
        Dim oFrm As FrmAdd2AllIndi = FilledForm()
        ' Compare first writes to the label, so the later empty label shows that New cleared it.
        Click(oFrm, "CmdWinMerge_Click")
        Click(oFrm, "CmdNeu_Click")
        For Each oBox As TextBox In {oFrm.txtGedDatei, oFrm.txtIndiBlock, oFrm.txtGedBlock}
            Assert.Equal("", oBox.Text)
            Assert.Equal(Color.Pink, oBox.BackColor)
        Next
        Assert.Equal("", oFrm.lblGedFileNew.Text)
        Assert.Equal("", oFrm.tssLabel.Text)
    End Sub

    <Fact>
    Public Sub IniLineWrittenOnCloseRestoresThePathsAtNextStart()
        Dim oFrm As FrmAdd2AllIndi = FilledForm()
        Dim sIni As String = Path.Combine(sDir, "Add2AllIndi.ini")
        ' Points the ini file into the test folder so WriteIniFile writes there. The line is then
        ' read back with the stub's Get1LineIniFile and fed to a fresh form. That form must
        ' restore the three paths, derive tree_aai.ged and colour the existing GED block box
        ' normally.
        SetField(oFrm, "sIniFile", sIni)
        Run(oFrm, "WriteIniFile")

        Dim sLine As String = New OFB_Base.OFB_Base().Get1LineIniFile(sIni, "", False)
        Assert.StartsWith("// ini-file of Add2AllIndi, version 1.0.2¤", sLine)
        Dim oNext As FrmAdd2AllIndi = NewForm(sLine)
        Assert.Equal(Path.Combine(sDir, "tree.ged"), oNext.txtGedDatei.Text)
        Assert.Equal(Path.Combine(sDir, "tree_aai.ged"), oNext.lblGedFileNew.Text)
        Assert.Equal(Path.Combine(sDir, "indi.txt"), oNext.txtIndiBlock.Text)
        Assert.Equal(Path.Combine(sDir, "gedblock.txt"), oNext.txtGedBlock.Text)
        Assert.Equal(SystemColors.Control, oNext.txtGedBlock.BackColor)
    End Sub
End Class
