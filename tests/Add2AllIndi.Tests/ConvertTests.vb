''' <summary>
''' The conversion job (Start) and the error paths that end it without a dialog.
''' </summary>
Public Class ConvertTests
    Inherits FormTestBase

    ''' <summary>
    ''' Blocks writes the two block files. The INDI block holds a "//" line, an entry, an empty line
    ''' and an indented entry. The test below expects only the two entries to be inserted, with "  1
    ''' REFN 7" trimmed to "1 REFN 7", and the log to count 4 lines with 2 entries. The GED block
    ''' holds one comment line and one entry.
    ''' </summary>
    Private Function Blocks() As String()
        Return {WriteFile("indi.txt", "// indi comment", "1 NOTE indi-note", "", "  1 REFN 7"),
                WriteFile("gedblock.txt", "// ged comment", "0 @N1@ NOTE ged-note")}
    End Function

    ''' <summary>
    ''' Convert writes the given lines as Tree.GED and builds the form on it and both block files.
    ''' It then runs Start once and returns the form, so callers can check its status label and the
    ''' files it wrote.
    ''' </summary>
    Private Function Convert(ParamArray sGedLines() As String) As FrmAdd2AllIndi
        Dim sBlocks() As String = Blocks()
        Dim oFrm As FrmAdd2AllIndi = NewForm(WriteFile("Tree.GED", sGedLines), sBlocks(0), sBlocks(1))
        Click(oFrm, "CmdStart_Click")
        Return oFrm
    End Function

    <Fact>
    Public Sub AddsIndiBlockToEveryIndiAndGedBlockBeforeTrailer()
        ' The trailing "" gives 13 lines read. The expected output is 21 lines: the 12 non-empty
        ' lines, 2 block lines for each of the three INDI records (6), 1 GED block line and 2
        ' header note lines (12 + 6 + 1 + 2). The FAM record gets nothing.
        Dim oFrm As FrmAdd2AllIndi = Convert("0 HEAD", "1 SOUR X", "1 CHAR UTF-8", "0 @I1@ INDI", "1 NAME Anna /Berg/",
            "0 @I2@ INDI", "1 NAME Karl /Berg/", "0 @F1@ FAM", "1 HUSB @I2@", "0 @I3@ INDI", "1 NAME Eva /Berg/", "0 TRLR", "")

        Dim sOut() As String = File.ReadAllLines(Path.Combine(sDir, "tree_aai.ged"))
        ' The two note lines follow the three HEAD lines at indexes 3 and 4. Only their prefix is
        ' compared, because text follows "from: ". The output name is lower-cased from "Tree.GED"
        ' to "tree_aai.ged".
        Assert.StartsWith("1 NOTE modified by ""GSP Special - Add2AllIndi  - V 1.0.2""", sOut(3))
        Assert.StartsWith("2 CONT from original file """ & Path.Combine(sDir, "Tree.GED") & """ from: ", sOut(4))
        ' The check skips indexes 3 and 4, which leaves every other line in order. The GED block
        ' lands just before "0 TRLR", and the empty input line does not appear.
        Assert.Equal({"0 HEAD", "1 SOUR X", "1 CHAR UTF-8",
            "0 @I1@ INDI", "1 NAME Anna /Berg/", "1 NOTE indi-note", "1 REFN 7",
            "0 @I2@ INDI", "1 NAME Karl /Berg/", "1 NOTE indi-note", "1 REFN 7",
            "0 @F1@ FAM", "1 HUSB @I2@",
            "0 @I3@ INDI", "1 NAME Eva /Berg/", "1 NOTE indi-note", "1 REFN 7",
            "0 @N1@ NOTE ged-note", "0 TRLR"}, sOut.Take(3).Concat(sOut.Skip(5)))

        Dim sLog As String = File.ReadAllText(Path.Combine(sDir, "tree_aai.log"))
        Assert.Contains("4 Zeilen mit 2 Einträge in INDI Block Datei gefunden", sLog)
        Assert.Contains("2 Zeilen mit 1 Einträge in GED Block Datei gefunden", sLog)
        Assert.Contains(": Completion of conversion - Blocks inserted INDI: 3,  GED: 1", sLog)
        Assert.Contains("13 - lines read from original file", sLog)
        Assert.Contains("21 - lines written to modified file", sLog)
        Assert.Equal(" Completion of conversion - Blocks inserted INDI: 3,  GED: 1", oFrm.tssLabel.Text)
    End Sub

    <Fact>
    Public Sub StartIsOffWhileConvertingAndOnAfterwards()
        Dim sBlocks() As String = Blocks()
        Dim oFrm As FrmAdd2AllIndi = NewForm(WriteFile("Tree.GED", {"0 HEAD", "1 CHAR UTF-8"}.Concat(
            Enumerable.Repeat("0 @I1@ INDI", 100)).Concat({"0 TRLR"}).ToArray()), sBlocks(0), sBlocks(1))
        Dim lSeen As New List(Of Boolean)
        ' The handler records the Start button's state each time the label shows the " Lines read"
        ' progress text. Asserting exactly {False} means that text appeared once, with Start
        ' disabled, across the 100 INDI lines.
        AddHandler oFrm.tssLabel.TextChanged, Sub() If oFrm.tssLabel.Text.StartsWith(" Lines read") Then lSeen.Add(oFrm.cmdStart.Enabled)
        Click(oFrm, "CmdStart_Click")
        Assert.Equal({False}, lSeen)
        Assert.True(oFrm.cmdStart.Enabled)
    End Sub

    <Fact>
    Public Sub RefusesHeaderWithoutUtf8AndWritesNothing()
        ' A CHAR value other than UTF-8 stops the job before any file is opened: neither the .ged
        ' nor the .log may exist.
        Dim oFrm As FrmAdd2AllIndi = Convert("0 HEAD", "1 CHAR ANSEL", "0 @I1@ INDI", "0 TRLR")
        Assert.Equal(" Die ged-Datei muss utf-8 kodiert sein. Bitte mit dem Konverter korrigieren!", oFrm.tssLabel.Text)
        Assert.Equal(Color.Red, oFrm.tssLabel.ForeColor)
        Assert.False(File.Exists(Path.Combine(sDir, "tree_aai.ged")))
        Assert.False(File.Exists(Path.Combine(sDir, "tree_aai.log")))
    End Sub

    <Fact>
    Public Sub RefusesFirstLineOtherThanHeadAndLogsIt()
        ' A first line other than "0 HEAD" leaves no .ged, yet the log exists and holds the
        ' message. This differs from the CHAR case above.
        Dim oFrm As FrmAdd2AllIndi = Convert("0 @I1@ INDI", "1 CHAR UTF-8", "0 TRLR")
        Assert.Equal(" 1st Line of the ged-File must start with ""0 HEAD""", oFrm.tssLabel.Text)
        Assert.False(File.Exists(Path.Combine(sDir, "tree_aai.ged")))
        Assert.Contains("1st Line of the ged-File must start with ""0 HEAD""", File.ReadAllText(Path.Combine(sDir, "tree_aai.log")))
    End Sub

    <Fact>
    Public Sub StopsAtLineWithoutLevelAndTag()
        Dim oFrm As FrmAdd2AllIndi = Convert("0 HEAD", "1 CHAR UTF-8", "0 @I1@ INDI", "NAME Anna Berg", "0 TRLR")
        ' The label quotes the first 10 characters of the bad line ("NAME Anna ", including the
        ' space) and then "..".
        Assert.Equal(" Line nbr 4: ""NAME Anna .."" -> Digit + Tag missing", oFrm.tssLabel.Text)
        Assert.Contains("Line nbr 4:", File.ReadAllText(Path.Combine(sDir, "tree_aai.log")))
    End Sub

    <Fact>
    Public Sub MissingBlockFileTurnsRedAndDoesNotStart()
        ' Only the missing INDI block file turns its box pink. The existing GED block keeps the
        ' Control colour, and no log is started.
        Dim oFrm As FrmAdd2AllIndi = NewForm(WriteFile("tree.ged", "0 HEAD", "1 CHAR UTF-8", "0 TRLR"),
                                             Path.Combine(sDir, "missing.txt"), Blocks()(1))
        Click(oFrm, "CmdStart_Click")
        Assert.Equal(Color.Pink, oFrm.txtIndiBlock.BackColor)
        Assert.Equal(SystemColors.Control, oFrm.txtGedBlock.BackColor)
        Assert.Equal(" Error in definitions - Correct red fields", oFrm.tssLabel.Text)
        Assert.Equal(Color.Red, oFrm.tssLabel.ForeColor)
        Assert.False(File.Exists(Path.Combine(sDir, "tree_aai.log")))
    End Sub
End Class
