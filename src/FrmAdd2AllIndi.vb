' Adds two fixed text blocks to a GEDCOM file and writes the result as a new "_aai.ged" file next
' to the source, with an "_aai.log" log file beside it. The Load handler sets up folders, language
' texts, the license check and the last settings from the ini file. The three TextChanged colours
' then decide whether Start may run. ReadGedData first loads both block files through ReadTxtFile,
' then streams the source file. It keeps one record at a time in sBuf, joined by "¤". Each level-0
' line flushes that record through GedAus, and FindRtyp classifies the next one. The INDI block
' follows every INDI record, and the GED block is written just before a new "0 TRLR".
Imports System.IO
Imports System.Text
Imports System.Runtime.InteropServices
Imports OFB_Base
Imports System.Diagnostics
Imports System.Reflection
Imports Microsoft.VisualBasic.FileIO.FileSystem
Public Class FrmAdd2AllIndi
    ''' <summary>
    ''' Both constants are only handed to Base.GetLizenz in the Load handler; how they are judged is
    ''' decided there.
    ''' </summary>
    Private Const TestLic As Boolean = True                                         ' Lizenz-Prüfung durchführen ?
    Private Const xDat As String = "999999"                                         ' "Verfalls-Datum" für Lizenz 
    ''' <summary>
    ''' Goes into the version label, the first field of the ini line, the log header and the info
    ''' added to the HEAD record.
    ''' </summary>
    Private Const PgmVers As String = "1.0.2"                                       ' Version
    ''' <summary>
    ''' Shared helper for folders, license, ini reading, file opening and the "%1"/"%2" text filling
    ''' done by InsDat.
    ''' </summary>
    Private ReadOnly Base As New OFB_Base.OFB_Base
#Region "Deklarationen"

    ''' <summary>
    ''' Holds the full executable path until Load reduces it to its folder.
    ''' </summary>
    Private sAppDir As String = Application.ExecutablePath                         ' Pfad der Anwendung
    ''' <summary>
    ''' Load appends a subfolder to this path, chosen by whether OFB.exe sits beside the program.
    ''' </summary>
    Private sUsrDir As String = Environment.GetFolderPath(                          ' Pfad AppData/Roaming
      Environment.SpecialFolder.ApplicationData)
    Private ProjectLngDir As String = ""                                            ' Projekt Lng-Verzeichnis 
    Private ProjectAppDir As String = ""                                            ' Projekt App-Verzeichnis
    ''' <summary>
    ''' Passed by reference to Base.GetBaseSetting, which may replace it.
    ''' </summary>
    Private sBaseDir As String = "C:\"                                              ' Ausgangs-Dir für Open File Dialog
    Private ReadOnly sPgmName As String = "Add2AllIndi"                             ' lokaler Programm-Name für Ini- und Log-Datei
    Private sLicInfo As String = ""                                                 ' Lizenzinfo für cmsInfo Tooltip
    Private sIniDir As String = ""                                                  ' Verzeichnis der ini-Datei
    Private sIniFile As String                                                      ' In ini-Datei gespeicherte Einstellungen - Info
    Private boIniUsrDir As Boolean                                                  ' IniDatei wird in Roaming / lokalem Verzeichnis erstellt
    Private sLngDir As String                                                       ' lng-Dateien - Verzeichnis
    ''' <summary>
    ''' After DefineDirs_Lng, Load checks the first entry for "-de." to choose German or English
    ''' texts.
    ''' </summary>
    Private sGedLng() As String = {"ged-de.lng"}                                    ' Namen der lng-Datei

    Private sGedTxtEdit As String
    Private sLogTxtEdit As String

    ''' <summary>
    ''' Source file path; it always equals txtGedDatei.Text after a load or ini restore, and it is
    ''' what WriteIniFile stores.
    ''' </summary>
    Private sGedFiNaO As String
    ''' <summary>
    ''' Output path derived by GedFileInit; ReadGedData deletes any existing file of this name
    ''' before each run.
    ''' </summary>
    Private sGedFiNaN As String
    Private sFiLog As String
    ''' <summary>
    ''' The leading backslash lets the name be appended straight to a folder path, as in sIniDir
    ''' &amp; sIniFiNa.
    ''' </summary>
    Private ReadOnly sIniFiNa As String = "\" & sPgmName & ".ini"
    Private boGedUtf8 As Boolean                                                    ' ged-Datei hat utf-8 Kodierung

    ''' <summary>
    ''' Lines read from the source, including blank ones; reused as the line number in error
    ''' messages.
    ''' </summary>
    Private iCntGedO As Integer                                                     ' Zähler in der ged-Datei
    ''' <summary>
    ''' Lines written to the output; each GedAus call and each direct block write adds to it.
    ''' </summary>
    Private iCntGedN As Integer
    ''' <summary>
    ''' Total line count of the source, shown only as the "of" value in the progress text.
    ''' </summary>
    Private iCntGedT As Integer
    ''' <summary>
    ''' Every 100th source line updates the status bar and lets the UI process events.
    ''' </summary>
    Private Const iStep As Integer = 100                                            ' Procedure-Step für Progress bar-Verarbeitung
    Private sWinMergePath As String
    Private sDiffMergePath As String

    ''' <summary>
    ''' Parts of sBuf after splitting at "¤", one element per GEDCOM line of the buffered record.
    ''' </summary>
    Private sBuff(0) As String                                                      ' Übergabe-Fester für Split
    ''' <summary>
    ''' Current record as one string, its lines joined by "¤"; a level-0 line flushes it and
    ''' FindRtyp resets it.
    ''' </summary>
    Private sBuf As String                                                          ' Datenfenster für Feldanalyse
    Private iBuff As Integer
    ''' <summary>
    ''' First line of the record being started; FindRtyp copies it into sBuf and reads its type from
    ''' it.
    ''' </summary>
    Private sFrst As String
    ''' <summary>
    ''' Type of the record in sBuf: "H" header, "I" INDI, "T" trailer, "X" anything else.
    ''' </summary>
    Private cRtyp As Char                                                           ' Typ des Datensatz-Blocks
    Private boGedOk As Boolean

    ''' <summary>
    ''' ReadTxtFile sizes this array to the INDI block file's line count and fills it with empty
    ''' strings.
    ''' </summary>
    Private sTxtI(0) As String
    Private sTxtG(0) As String
    ''' <summary>
    ''' Lines of the INDI block file, left-trimmed, without blank lines or lines starting with "//".
    ''' </summary>
    Private aIndiTag As New ArrayList
    ''' <summary>
    ''' Lines of the GED block file, filtered the same way as aIndiTag.
    ''' </summary>
    Private aGedTag As New ArrayList

    ''' <summary>
    ''' One reader shared by ReadTxtFile and ReadGedData, so ReadTxtFile must close it before the
    ''' GEDCOM file is opened.
    ''' </summary>
    Private oFiR As StreamReader
    Private oFiW As StreamWriter
    ''' <summary>
    ''' ReadGedData opens the log before calling ReadTxtFile, which writes into it; every exit path
    ''' of ReadGedData after that closes it.
    ''' </summary>
    Private oFiLog As StreamWriter

    ''' <summary>
    ''' Work texts filled by GetLngData; each index keeps one meaning in both languages.
    ''' </summary>
    Dim lMs(10) As String                                                           ' Puffer Arbeits-Texte 
    Dim lMl(10) As String                                                           ' Puffer Text-Labels
    ''' <summary>
    ''' Message texts; a leading "!", "?", "|" or "$" picks the status colour in WriteTss.
    ''' </summary>
    Dim lMb(40) As String                                                           ' Puffer Message-Boxen
#End Region

#Region "Form Load"

    ''' <summary>
    ''' The order matters here. Folders come before GetLngData, because sGedLng(0) picks the
    ''' language. GetLngData comes before the license check, whose messages use lMl and lMb.
    ''' InitFormData comes before the ini data is applied.
    ''' </summary>
    Private Sub FrmAdd2AllIndi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim sLicFina As String = ""
        sDiffMergePath = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) &
          "\SourceGear\Common\DiffMerge\sgdm.exe"
        ' Prefers the 64-bit Program Files location and falls back to the x86 one; the button is
        ' hidden when neither file exists.
        If Not File.Exists(sDiffMergePath) Then                                     ' if 32-bit-Version exits => take it
            sDiffMergePath = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86) &
              "\SourceGear\Common\DiffMerge\sgdm.exe"
        End If
        cmdDiffMerge.Visible = File.Exists(sDiffMergePath)
        sWinMergePath = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\WinMerge\WinMergeU.exe"
        If Not File.Exists(sWinMergePath) Then                                      ' if 32-bit-Version exits => take it
            sWinMergePath = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFilesX86) &
              "\WinMerge\WinMergeU.exe"
        End If
        ' The WinMerge button is disabled rather than hidden when the executable is missing;
        ' StartConvert applies the same test again after a run.
        cmdWinMerge.Enabled = File.Exists(sWinMergePath)
        Base.GetProjectDirs(ProjectAppDir, ProjectLngDir)
        sAppDir = Path.GetDirectoryName(sAppDir)
        ' IIf returns Object, and &= turns it into text; the Roaming subfolder depends on OFB.exe
        ' beside the program.
        sUsrDir &= IIf(File.Exists(sAppDir & "\OFB.exe"), "\OFB", "\GedcomSerPro")  ' Pfad Usr-Dir in Roaming

        Base.DefineDirs_Lng(sAppDir, sUsrDir, ProjectAppDir, ProjectLngDir, sIniDir, sLngDir, boIniUsrDir,
                            sGedLng, "g"c)                                          ' Allg. Verzeichnisse festlegen
        sIniFile = sIniDir & sIniFiNa                                               ' Name der INI-Datei

        cmdGedLade.Focus()
        GetLngData(sGedLng(0).IndexOf("-de.") > -1)                                 ' Sprach-Texte holen
        ' Result 0 continues and adds the license name, or "not licensed", to the title. Result 1
        ' shows the missing-license message and ends the process. Any other value shows the
        ' "version no longer runs" text with the title filled in, then ends.
        Select Case Base.GetLizenz(sLicFina, xDat, TestLic, {sIniDir, sAppDir})
            Case 0
                Text &= "  -  " & IIf(sLicFina = "", lMl(1), sLicFina)
            Case 1
                MessageBox.Show(lMl(0), lMb(0), MessageBoxButtons.OK, MessageBoxIcon.Information)
                End
            Case Else
                MessageBox.Show(Base.InsDat(lMl(2), Text, "", "", ""), lMb(0), MessageBoxButtons.OK, MessageBoxIcon.Error)
                End
        End Select

        ' Fills the two editor paths used by the Edit buttons and the base folder from the shared
        ' settings.
        Base.GetBaseSetting(sIniDir, sAppDir, sGedTxtEdit, sLogTxtEdit, sBaseDir, 0)
        lblVersion.Text = "Version:   " & PgmVers                               ' Titel-Info festlegen

        sGedFiNaO = ""                                                              ' Init Namen
        sGedFiNaN = ""
        sFiLog = ""

        ' InitFormData blanks all fields first; TransIniData then restores the stored paths, or
        ' calls InitFormData again when the ini line is empty.
        InitFormData() '  und setzen der Daten
                       ' Daten aus der ini-Datei lesen
        TransIniData(Base.Get1LineIniFile(sIniFile, sAppDir & sIniFiNa, False))
        ' The license file name follows the same OFB.exe test used for the Roaming folder.
        sLicInfo = Base.GetLicInfo(sIniDir & IIf(File.Exists(sAppDir & "\OFB.exe"), "\ofb.lic", "\gsp.lic"),
                                     lMl(7), lMl(8))
        ToolTip1.SetToolTip(cmdInfo, Base.InsDat(lMl(10), sAppDir, sIniDir, "", "") & sLicInfo) ' Info: Verzeichnisse/Lizenzen

        If cmdStart.Enabled Then
            WriteTss("")
        Else
            WriteTss(lMb(20))
        End If
    End Sub
    ''' <summary>
    ''' The ini line holds the version header, the GEDCOM path, the INDI block path and the GED
    ''' block path, separated by "¤"; field 0 is ignored. The appended separators guarantee at least
    ''' four fields. For example, "// ini...1.0.2¤D:\a.ged" yields empty block paths instead of an
    ''' index error. The separator-only string from InitFormData is non-empty, so it never loops
    ''' back into InitFormData.
    ''' </summary>
    Private Sub TransIniData(sTxt As String)                                        ' Ini-Daten interpretieren 
        If sTxt.Length <> 0 Then
            Dim Felder() As String = (sTxt & "¤¤¤¤¤¤¤¤¤¤¤").Split("¤"c)
            txtGedDatei.Text = Felder(1)
            sGedFiNaO = Felder(1)
            ' Output and log names are derived right after the source path is set, before the
            ' block paths are filled.
            GedFileInit()
            txtIndiBlock.Text = Felder(2)
            txtGedBlock.Text = Felder(3)
        Else
            InitFormData()
        End If
    End Sub

    ''' <summary>
    ''' Any of the three TextChanged events recolours all three boxes. Pink marks an empty or
    ''' missing file. The Control colour is exactly what IsReady4Start checks.
    ''' </summary>
    Private Sub SetBgColor(sender As Object, e As EventArgs) _
      Handles txtGedDatei.TextChanged, txtGedBlock.TextChanged, txtIndiBlock.TextChanged                        ' Bg-Color
        Me.txtGedDatei.BackColor =
          IIf(txtGedDatei.Text.Length > 0 AndAlso File.Exists(txtGedDatei.Text), SystemColors.Control, Color.Pink)
        Me.txtIndiBlock.BackColor =
          IIf(txtIndiBlock.Text.Length > 0 AndAlso File.Exists(txtIndiBlock.Text), SystemColors.Control, Color.Pink)
        Me.txtGedBlock.BackColor =
          IIf(txtGedBlock.Text.Length > 0 AndAlso File.Exists(txtGedBlock.Text), SystemColors.Control, Color.Pink)
    End Sub
    ''' <summary>
    ''' Setting an already empty Text raises no TextChanged, so the pink colours are forced here
    ''' instead of relying on SetBgColor.
    ''' </summary>
    Private Sub InitFormData()                                                      ' init im Form
        TransIniData("¤¤¤¤¤¤¤¤¤¤¤")
        lblGedFileNew.Text = ""
        txtGedDatei.BackColor = Color.Pink
        txtIndiBlock.BackColor = Color.Pink
        txtGedBlock.BackColor = Color.Pink
    End Sub

    ''' <summary>
    ''' Writes one line whose field order matches what TransIniData reads back. If the file cannot
    ''' be created, a message is shown and the old ini stays as it was.
    ''' </summary>
    Private Sub WriteIniFile()                                                      ' ini-Datei schreiben
        Dim oStrWrite As StreamWriter                                               ' StreamWriter initialisieren
        Try                                                                         ' Datei mit Streamwriter kreieren
            oStrWrite = New StreamWriter(sIniFile, False, Encoding.Default)         ' existierende Datei überschreiben         
        Catch e As Exception
            MessageBox.Show(Base.InsDat(lMb(1), "WriteIniFile", "New Streamwriter", "", "") &
              vbCrLf & e.Message & vbCrLf & lMb(8), lMb(2), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        ' I n i - D a t e n 
        oStrWrite.WriteLine(lMb(18) & PgmVers & "¤" &
          sGedFiNaO & "¤" &
          txtIndiBlock.Text & "¤" &
          txtGedBlock.Text)

        oStrWrite.Close()
    End Sub

#End Region

#Region "L a d e n"
    ''' <summary>
    ''' The GEDCOM file opens in the configured GEDCOM editor; both block files use the log editor
    ''' setting.
    ''' </summary>
    Private Sub CmdEditGed_Click(sender As Object, e As EventArgs) Handles cmdEditGed.Click
        Base.EditFile(txtGedDatei.Text, sGedTxtEdit, lMb(2), lMb(1) & vbCrLf)
    End Sub
    Private Sub CmdEditIndiBlock_Click(sender As Object, e As EventArgs) Handles cmdEditIndiBlock.Click
        Base.EditFile(txtIndiBlock.Text, sLogTxtEdit, lMb(2), lMb(1) & vbCrLf)
    End Sub
    Private Sub CmdEditGedBlock_Click(sender As Object, e As EventArgs) Handles cmdEditGedBlock.Click
        Base.EditFile(txtGedBlock.Text, sLogTxtEdit, lMb(2), lMb(1) & vbCrLf)
    End Sub

    ''' <summary>
    ''' Right-click opens the file in GedShow. It looks beside the program first, then in the
    ''' project build folder. Errors are swallowed, and nothing happens when neither file exists.
    ''' </summary>
    Private Sub CmdEditGed_MouseDown(sender As Object, e As MouseEventArgs) Handles cmdEditGed.MouseDown
        If e.Button = MouseButtons.Right Then                                       ' Right-Button-Down d.h. GedShow auswählen
            Dim sGsFina As String = sAppDir & "\GedShow.exe"
            If File.Exists(sGsFina) Then
                Try
                    Base.EditFile(txtGedDatei.Text, sGsFina, lMb(2), lMb(1) & vbCrLf)
                Catch ex As Exception

                End Try
            Else
                sGsFina = ProjectAppDir & "\Util\GedShow\GedShow\bin\Release\GedShow.exe"
                If File.Exists(sGsFina) Then
                    Try
                        Base.EditFile(txtGedDatei.Text, sGsFina, lMb(2), lMb(1) & vbCrLf)
                    Catch ex As Exception

                    End Try
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Opens the derived output file, whose path is taken from the label set by GedFileInit.
    ''' </summary>
    Private Sub CmdEditTxtN_Click(sender As Object, e As EventArgs) Handles cmdEditTxtN.Click
        Base.EditFile(lblGedFileNew.Text, sGedTxtEdit, lMb(2), lMb(1) & vbCrLf)
    End Sub
    ''' <summary>
    ''' Same GedShow lookup as for the source file, applied to the output file.
    ''' </summary>
    Private Sub CmdEditTxtN_MouseDown(sender As Object, e As MouseEventArgs) Handles cmdEditTxtN.MouseDown
        If e.Button = MouseButtons.Right Then                                       ' Right-Button-Down d.h. GedShow auswählen
            Dim sGsFina As String = sAppDir & "\GedShow.exe"
            If File.Exists(sGsFina) Then
                Try
                    Base.EditFile(lblGedFileNew.Text, sGsFina, lMb(2), lMb(1) & vbCrLf)
                Catch ex As Exception

                End Try
            Else
                sGsFina = ProjectAppDir & "\Util\GedShow\GedShow\bin\Release\GedShow.exe"
                If File.Exists(sGsFina) Then
                    Try
                        Base.EditFile(lblGedFileNew.Text, sGsFina, lMb(2), lMb(1) & vbCrLf)
                    Catch ex As Exception

                    End Try
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Opens the log of the last run; focus then returns to Start.
    ''' </summary>
    Private Sub CmdEditLog_Click(sender As Object, e As EventArgs) Handles cmdEditLog.Click
        Base.EditFile(sFiLog, sLogTxtEdit, lMb(2), lMb(1) & vbCrLf)
        cmdStart.Focus()
    End Sub

    ''' <summary>
    ''' Both the source and the output file must exist, otherwise a red status text is shown. Each
    ''' path is wrapped in quotes so spaces survive as one argument.
    ''' </summary>
    Private Sub CmdWinMerge_Click(sender As Object, e As EventArgs) Handles cmdWinMerge.Click
        If File.Exists(sGedFiNaO) AndAlso File.Exists(sGedFiNaN) Then
            Dim sArg As String = """" & sGedFiNaO & """" & " """ & sGedFiNaN & """"
            If sWinMergePath.Length > 0 Then
                Dim oProc As New Process
                With oProc
                    .StartInfo.FileName = sWinMergePath
                    .StartInfo.Arguments = sArg
                    .Start()
                End With
            Else
                Try
                    Process.Start(sArg)
                Catch ex As Exception
                    MessageBox.Show(Base.InsDat(lMb(2), "WinMerge", "Process.Start(" & sArg & ")", "", "") &
                                        ex.Message, lMb(1), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
            End If
        Else
            WriteTss(lMb(14))
        End If
    End Sub
    ''' <summary>
    ''' Same comparison as the WinMerge handler, using the DiffMerge path found in Load.
    ''' </summary>
    Private Sub CmdDiffMerge_Click(sender As Object, e As EventArgs) Handles cmdDiffMerge.Click
        If File.Exists(sGedFiNaO) AndAlso File.Exists(sGedFiNaN) Then
            Dim sArg As String = """" & sGedFiNaO & """" & " """ & sGedFiNaN & """"
            If sDiffMergePath.Length > 0 Then
                Dim oProc As New Process
                With oProc
                    .StartInfo.FileName = sDiffMergePath
                    .StartInfo.Arguments = sArg
                    .Start()
                End With
            Else
                Try
                    Process.Start(sArg)
                Catch ex As Exception
                    MessageBox.Show(Base.InsDat(lMb(2), "DiffMerge", "Process.Start(" & sArg & ")", "", "") &
                                        ex.Message, lMb(1), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
            End If
        Else
            WriteTss(lMb(14))
        End If
    End Sub
#End Region

#Region "Neu, Schließen"
    ''' <summary>
    ''' Settings are saved before closing; End then stops the process at once.
    ''' </summary>
    Private Sub CmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        WriteIniFile()
        Me.Close()
        End
    End Sub

    ''' <summary>
    ''' The dialog opens in the folder of the current file. On OK the output and log names are
    ''' derived again; on cancel the status shows "Action cancelled".
    ''' </summary>
    Private Sub CmdGedLade_Click(sender As Object, e As EventArgs) Handles cmdGedLade.Click
        WriteTss("")
        If txtGedDatei.Text.Length > 0 Then                                         ' init mit letztem Verzeichnis
            fileLade.FileName = txtGedDatei.Text
            fileLade.InitialDirectory = Path.GetDirectoryName(txtGedDatei.Text)
        Else
            fileLade.InitialDirectory = "C:\"
            fileLade.FileName = ""
        End If
        fileLade.Filter = lMb(21)                                                   ' "Datendateien (*.ged)|*.ged"
        If fileLade.ShowDialog() = DialogResult.OK Then
            txtGedDatei.Text = fileLade.FileName
            sGedFiNaO = txtGedDatei.Text
            GedFileInit()
        Else
            WriteTss(lMb(3))
        End If
    End Sub
    ''' <summary>
    ''' Only the text box changes here; its TextChanged event recolours the field and so updates the
    ''' readiness check.
    ''' </summary>
    Private Sub CmdIndiBlockLade_Click(sender As Object, e As EventArgs) Handles cmdIndiBlockLade.Click
        WriteTss("")
        If txtIndiBlock.Text.Length > 0 Then                                                ' init mit letztem Verzeichnis
            fileLade.FileName = txtIndiBlock.Text
            fileLade.InitialDirectory = Path.GetDirectoryName(txtIndiBlock.Text)
        Else
            fileLade.InitialDirectory = "C:\"
            fileLade.FileName = ""
        End If
        fileLade.Filter = lMs(0)                                                            ' "Textdatei (*.txt)|*.txt"
        If fileLade.ShowDialog() = DialogResult.OK Then
            txtIndiBlock.Text = fileLade.FileName
        Else
            WriteTss(lMb(3))
        End If
    End Sub
    ''' <summary>
    ''' Same as the INDI block dialog, for the file appended before the trailer.
    ''' </summary>
    Private Sub CmdGedBlockLade_Click(sender As Object, e As EventArgs) Handles cmdGedBlockLade.Click
        WriteTss("")
        If txtGedBlock.Text.Length > 0 Then                                                ' init mit letztem Verzeichnis
            fileLade.FileName = txtGedBlock.Text
            fileLade.InitialDirectory = Path.GetDirectoryName(txtGedBlock.Text)
        Else
            fileLade.InitialDirectory = "C:\"
            fileLade.FileName = ""
        End If
        fileLade.Filter = lMs(0)                                                            ' "Textdatei (*.txt)|*.txt"
        If fileLade.ShowDialog() = DialogResult.OK Then
            txtGedBlock.Text = fileLade.FileName
        Else
            WriteTss(lMb(3))
        End If
    End Sub

    ''' <summary>
    ''' The help file name comes from lMb(12), so it depends on the language. The ini folder is
    ''' searched before the program folder, and a "!" prefix turns the not-found message red.
    ''' </summary>
    Private Sub CmdHilfe_Click(sender As Object, e As EventArgs) Handles cmdHilfe.Click
        Dim sPdfFina As String = lMb(12)                                            ' qualifizierter Name der Info-Datei
        Dim sInfAppF As String = sAppDir & "\" & sPdfFina
        Dim sInfIniF As String = sIniDir & "\" & sPdfFina
        If File.Exists(sInfIniF) Then
            System.Diagnostics.Process.Start(sInfIniF)
        ElseIf File.Exists(sInfAppF) Then
            System.Diagnostics.Process.Start(sInfAppF)
        Else
            WriteTss("!" & sInfIniF & lMb(13))
        End If
    End Sub

    ''' <summary>
    ''' Clears all three paths and the output label and resets the status bar.
    ''' </summary>
    Private Sub CmdNeu_Click(sender As Object, e As EventArgs) Handles cmdNeu.Click
        InitFormData()
        WriteTss("")
    End Sub
    ''' <summary>
    ''' Shows the full ini path as its message text.
    ''' </summary>
    Private Sub CmdInfo_Click(sender As Object, e As EventArgs) Handles cmdInfo.Click
        WriteTss("")
        MessageBox.Show(sIniFile, lMs(5), MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub
#End Region

#Region "S t a r t"
    ''' <summary>
    ''' Red input fields stop the run with lMb(15) before any file is touched.
    ''' </summary>
    Private Sub CmdStart_Click(sender As Object, e As EventArgs) Handles cmdStart.Click
        WriteTss("")
        If IsReady4Start() Then
            StartConvert()
        Else
            WriteTss(lMb(15))
        End If
    End Sub
    ''' <summary>
    ''' SystemColors.Control keeps the name "Control", while Color.Pink is named "Pink". So this is
    ''' True only when SetBgColor last found all three files present.
    ''' </summary>
    Private Function IsReady4Start() As Boolean
        Return (txtGedDatei.BackColor.Name = "Control") AndAlso
          (txtIndiBlock.BackColor.Name = "Control") AndAlso
          (txtGedBlock.BackColor.Name = "Control")
    End Function

    Private Sub StartConvert()                                                      ' Analyse starten 
        WriteTss("")
        ' Start and the compare buttons are off during a run, so a click while DoEvents runs cannot
        ' start a second run. They come back afterwards however ReadGedData ended, WinMerge only
        ' if it is installed.
        cmdStart.Enabled = False
        cmdWinMerge.Enabled = False
        cmdDiffMerge.Enabled = False
        ' Both checks write their own status text or message box when they fail, so no message is
        ' needed here.
        If IsGedThere() AndAlso IsTxtThere() Then
            ReadGedData()
            cmdWinMerge.Enabled = File.Exists(sWinMergePath)
            cmdDiffMerge.Enabled = True
        End If
        cmdStart.Enabled = True
    End Sub

    Private Sub GedFileInit()                                                       ' Neu Namen für ges Datei
        ' Keeps the folder and lower-cases only the file name before replacing ".ged". Example:
        ' "D:\Ahnen\Tree.GED" gives "D:\Ahnen\tree_aai.ged" and "D:\Ahnen\tree_aai.log". Start is
        ' enabled here even for an empty name.
        Dim iCut As Integer = sGedFiNaO.LastIndexOfAny({"\"c, "/"c}) + 1
        Dim sFolder As String = sGedFiNaO.Substring(0, iCut), sName As String = sGedFiNaO.Substring(iCut).ToLower
        sGedFiNaN = sFolder & sName.Replace(".ged", "_aai.ged")
        sFiLog = sFolder & sName.Replace(".ged", "_aai.log")
        lblGedFileNew.Text = sGedFiNaN
        cmdStart.Enabled = True
    End Sub
    ''' <summary>
    ''' Checks the text box, not sGedFiNaO; on failure the status shows "ged-file not found" in red.
    ''' </summary>
    Private Function IsGedThere() As Boolean                                        ' ged-Datei da ?
        Dim boRet As Boolean = (txtGedDatei.Text.Length > 0) AndAlso File.Exists(txtGedDatei.Text)
        If Not boRet Then WriteTss(Base.InsDat(lMb(6), "ged", "", "", ""))
        Return boRet
    End Function
    ''' <summary>
    ''' The GED block file is checked only after the INDI block file passed. A True result from
    ''' Base.CheckAndConvert2Utf8N counts as "not UTF-8" and stops the run with a message box.
    ''' </summary>
    Private Function IsTxtThere() As Boolean                                        ' txt-Dateien vorhanden ?
        Dim boRet As Boolean = (txtIndiBlock.Text.Length > 0) AndAlso File.Exists(txtIndiBlock.Text)
        If Not boRet Then
            WriteTss(Base.InsDat(lMb(6), "INDI Block", "", "", ""))
        ElseIf Base.CheckAndConvert2Utf8N(txtIndiBlock.Text, False) Then
            MessageBox.Show("Die INDI Block Text-Datei wurde nicht als UTF-8 Datei erkannt." & vbCrLf &
                "Bitte prüfen und ggf. korrigieren. Danach neu starten.",
              lMb(0), MessageBoxButtons.OK, MessageBoxIcon.Error)
            boRet = False
        End If
        If boRet Then
            boRet = (txtGedBlock.Text.Length > 0) AndAlso File.Exists(txtGedBlock.Text)
            If Not boRet Then
                WriteTss(Base.InsDat(lMb(6), "GED Block", "", "", ""))
            ElseIf Base.CheckAndConvert2Utf8N(txtGedBlock.Text, False) Then
                MessageBox.Show("Die GED Block Text-Datei wurde nicht als UTF-8 Datei erkannt." & vbCrLf &
                "Bitte prüfen und ggf. korrigieren. Danach neu starten.",
              lMb(0), MessageBoxButtons.OK, MessageBoxIcon.Error)
                boRet = False
            End If
        End If
        Return boRet
    End Function

    ''' <summary>
    ''' Reloads both block lists on every run. Each line is left-trimmed; blank lines and lines
    ''' starting with "//" are skipped. Any "¤" aborts with a message naming the file and line, and
    ''' the function returns False. The log must already be open.
    ''' </summary>
    Private Function ReadTxtFile() As Boolean
        Dim BoRet As Boolean = True
        Dim iZähl As Integer
        Dim sData As String
        Dim nLin As Integer
        aIndiTag.Clear()
        aGedTag.Clear()
        '  I N D I
        nLin = Base.GetLinesOfFile(txtIndiBlock.Text) - 1

        ' An empty file gives a line count of 0 and so ReDim sTxtI(-1), an empty array; the fill
        ' loop then does not run.
        ReDim sTxtI(nLin)
        For iZähl = 0 To nLin
            sTxtI(iZähl) = ""
        Next
        oFiR = Base.FileOpen4Read(txtIndiBlock.Text, True)
        oFiLog.WriteLine(vbCrLf & Now() & Base.InsDat(lMb(32), "INDI Block", "", "", ""))          ' Messag + Dateiname: => log
        sData = oFiR.ReadLine()
        iZähl = 0
        While Not sData Is Nothing
            sData = sData.TrimStart()
            iZähl += 1
            If iZähl Mod 50 = 0 Then
                ' No total is known here, so the same count appears twice in the progress text.
                WriteTss(lMb(33) & iZähl.ToString("#,##0") & " (=> " & iZähl.ToString("#,##0"))
                Application.DoEvents()
            End If

            If Not sData.StartsWith("//") AndAlso sData.Length <> 0 Then
                ' "¤" separates the buffered record lines and the ini fields, so a block line
                ' containing it would split into extra output lines.
                If -1 < sData.IndexOf("¤") Then
                    WriteTss(lMb(3))
                    MessageBox.Show(Base.InsDat(lMs(3), txtIndiBlock.Text, "", "", "") & iZähl, lMb(2),
                                    MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    BoRet = False
                    oFiR.Close()
                    ' Jumping to L_End skips the GED block file and its count line in the log.
                    GoTo L_End
                Else
                    aIndiTag.Add(sData)
                End If
            End If
            sData = oFiR.ReadLine()
        End While
        oFiR.Close()
        ' The line count includes skipped comment and blank lines; the entry count does not.
        oFiLog.WriteLine(CStr(iZähl) & " Zeilen mit " & CStr(aIndiTag.Count) & " Einträge in INDI Block Datei gefunden")

        ' G E D
        nLin = Base.GetLinesOfFile(txtGedBlock.Text) - 1
        ' Sized and cleared like sTxtI, from the GED block file's line count.
        ReDim sTxtG(nLin)
        For iZähl = 0 To nLin
            sTxtG(iZähl) = ""
        Next
        oFiR = Base.FileOpen4Read(txtGedBlock.Text, True)
        oFiLog.WriteLine(vbCrLf & Now() & Base.InsDat(lMb(32), "GED Block", "", "", ""))            ' Messag + Dateiname: => log
        sData = oFiR.ReadLine()
        iZähl = 0
        While Not sData Is Nothing
            sData = sData.TrimStart()
            iZähl += 1
            If iZähl Mod 50 = 0 Then
                WriteTss(lMb(33) & iZähl.ToString("#,##0") & " (=> " & iZähl.ToString("#,##0"))
                Application.DoEvents()
            End If
            If Not sData.StartsWith("//") AndAlso sData.Length <> 0 Then
                If -1 < sData.IndexOf("¤") Then
                    WriteTss(lMb(3))
                    MessageBox.Show(Base.InsDat(lMs(3), txtGedBlock.Text, "", "", "") & iZähl, lMb(2),
                                    MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    BoRet = False
                    oFiR.Close()
                    GoTo L_End
                Else
                    aGedTag.Add(sData)
                End If
            End If
            sData = oFiR.ReadLine()
        End While
        oFiR.Close()
        oFiLog.WriteLine(CStr(iZähl) & " Zeilen mit " & CStr(aGedTag.Count) & " Einträge in GED Block Datei gefunden")
' Both the success path and the abort paths return here; BoRet is False only after a "¤" was
' found.
L_End:
        Return BoRet
    End Function

    ''' <summary>
    ''' Deletes any old output, then requires a UTF-8 source before the log is opened. It loads the
    ''' block files and streams the source one record at a time. Each exit closes the streams it
    ''' opened, and a finished run logs and shows the block counts.
    ''' </summary>
    Private Sub ReadGedData()                                                       ' ged-Datei einlesen
        Dim sData As String
        Dim iZähl As Integer
        Dim i As Integer
        Dim iCntIndiBlock As Integer = 0
        Dim iCntGedBlock As Integer = 0
        ' The old output is removed even if the checks below stop the run.
        If File.Exists(sGedFiNaN) Then File.Delete(sGedFiNaN)                       ' evtl. vorhandene Zieldatei löschen

        ' A source that is not UTF-8 stops here, before the log is created, so no log is written
        ' for this case.
        boGedUtf8 = IsCharUtf8(sGedFiNaO)                                           ' Prüfen ob utf-8-Kodierung in ges steht
        If Not boGedUtf8 Then
            WriteTss(lMb(23))
            Exit Sub
        End If

        ' Counted in a separate pass, only so the progress text can show "read of total".
        iCntGedT = Base.GetLinesOfFile(sGedFiNaO)
        WriteTss("")
        boGedOk = True
        If File.Exists(sFiLog) Then File.Delete(sFiLog)                             ' evtl. vorhandene log-file löschen
        ' boGedUtf8 is always True at this point, so the log uses the same encoding flag as the
        ' output.
        oFiLog = Base.FileOpen4Write(sFiLog, boGedUtf8)                             ' log-Datei unter Gedcom-Anwndung
        oFiLog.WriteLine(lMb(28) & Now & " - " & sPgmName & "-Version: " & PgmVers)                          ' Header 
        oFiLog.WriteLine(lMb(29) & sGedFiNaO & lMb(30) &                            '   "Basis: """/""" vom ",
                         File.GetLastWriteTime(sGedFiNaO))                          ' lng "Ergebnisdatei: """
        oFiLog.WriteLine(lMb(31) & sGedFiNaN & """")                                ' "Ergebnisdatei: """

        ' i n i - D a t e i   l e s e n
        If ReadTxtFile() Then

            ' Reached only when ReadTxtFile returned True; on False the Else branch below logs
            ' lMs(4) and closes the log without creating an output file.
            oFiLog.WriteLine(vbCrLf & Now() & Base.InsDat(lMb(32), "ged", "", "", ""))             ' Messag + Dateiname: => log
            ' g e d -   D a t e i    l e s e n 
            If boGedOk Then

                oFiR = Base.FileOpen4Read(sGedFiNaO, boGedUtf8)                     ' Prüfen ob ges als Text 
                sData = oFiR.ReadLine
                ' An empty source ends the run before the output file is created.
                If sData Is Nothing Then
                    WriteOutLT(lMb(24))
                    oFiR.Close()
                    oFiLog.Close()
                    boGedOk = False
                    Exit Sub
                Else
                    sData = sData.TrimStart()
                    iCntGedO = 1
                    ' The first line must start with "0 HEAD"; it becomes the first buffered
                    ' record, with type "H".
                    If sData.StartsWith("0 HEAD") Then                              ' Prüfun ob erste Satzart Head
                        cRtyp = "H"c                                                ' Type Record (R)ecord
                        sFrst = sData
                        sBuf = sFrst
                    Else
                        WriteOutLT(lMb(25))
                        oFiR.Close()
                        oFiLog.Close()
                        boGedOk = False
                        Exit Sub
                    End If

                    ' The output is created only after the HEAD check, so the two earlier exits
                    ' leave no output file.
                    oFiW = Base.FileOpen4Write(sGedFiNaN, boGedUtf8)
                    iCntGedN = 0                                        '  Ausgabe Zähler ged-Datei 
                    sData = oFiR.ReadLine
                    ' Each line is left-trimmed and counted. A level-0 line flushes the previous
                    ' record and starts a new one; any other line is appended to the buffer.
                    Do While Not sData Is Nothing
                        sData = sData.TrimStart()
                        iCntGedO += 1
                        If iCntGedO Mod iStep = 0 Then
                            WriteTss(lMb(33) & iCntGedO.ToString("#,##0") &
                                     " (=> " & iCntGedT.ToString("#,##0") & ")")      ' Anzeige Fortschritt
                            Application.DoEvents()
                        End If
                        ' A valid line is one or two digits, a space, then "@", "_" or an
                        ' uppercase letter. "2 DATE 1900" and "0 @I1@ INDI" pass, while "DATE
                        ' 1900" or "2 date" stop the run. Any output written so far stays on disk.
                        If sData.Length = 0 Then                                ' nichts zu tun
                        ElseIf Not (sData Like "# [@_A-Z]*" OrElse sData Like "## [@_A-Z]*") Then  '     "!Fehler in Zeile-Nr. $ - %: " (fehlender Tag)
                            ' Only the first 10 characters go into the message; "NAME Anna
                            ' Berg" shows as "NAME Anna ..".
                            If sData.Length > 10 Then sData = sData.Substring(0, 10) & ".."
                            ' WriteOutLT shows the message in the status bar and writes it to the
                            ' log without its leading marker character.
                            WriteOutLT(Base.InsDat(lMs(1), iCntGedO.ToString("#,##0"), sData, "", ""))
                            oFiR.Close()
                            oFiW.Close()
                            oFiLog.Close()
                            boGedOk = False
                            Exit Sub
                        Else
                            ' A "¤" in the source would later split a GEDCOM line in two, so the
                            ' run stops. The streams are closed, but no summary is logged.
                            If -1 < sData.IndexOf("¤") Then
                                WriteTss(lMb(3))
                                MessageBox.Show(lMb(22),
                                    lMb(2), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                oFiR.Close()
                                oFiW.Close()
                                oFiLog.Close()
                                Exit Sub
                            End If                                          ' Satzart neu
                            ' Example trace: while the buffer holds "0 @I1@ INDI" and its
                            ' sub-lines, the line "0 @F1@ FAM" writes those lines, then every INDI
                            ' block line. FindRtyp then makes "0 @F1@ FAM" the new buffer, with
                            ' type "X".
                            If sData.StartsWith("0") Then                                  'Neue Satz-Art
                                sFrst = sData                                   ' Neue SatzArt, 1.Zeile wird final
                                Select Case cRtyp                               ' 1. Zeile verarbeiten
                                    Case "I"c                                   ' Indi
                                        GedAus()
                                        ' Every INDI record gets the whole block, even an empty
                                        ' one. iCntIndiBlock counts INDI records, not lines written.
                                        For i = 0 To aIndiTag.Count - 1
                                            oFiW.WriteLine(aIndiTag(i))
                                            iCntGedN += 1
                                        Next
                                        iCntIndiBlock += 1
                                    ' The HEAD record is split, gets two info lines from
                                    ' HeaderAddInfoS (program title with version, source file with
                                    ' date), is rejoined and written.
                                    Case "H"c                                   ' Head
                                        ' zusätzlich: Generierungs-Daten anfügen
                                        sBuff = sBuf.Split("¤"c)
                                        iBuff = sBuff.Length
                                        ' The version is placed before the first "  - " in the
                                        ' title. For example, "GSP Spezial - Add2AllIndi  -  nicht
                                        ' lizenziert" becomes "GSP Spezial - Add2AllIndi V 1.0.2
                                        ' -  nicht lizenziert". Without that marker, it is
                                        ' appended at the end instead.
                                        i = Text.IndexOf("  - ")
                                        If i > -1 Then
                                            Base.HeaderAddInfoS(sBuff, iBuff, Base.InsDat(lMb(34),
                                            Text.Insert(i, " V " & PgmVers), "", "", ""),
                                            Base.InsDat(lMb(35), txtGedDatei.Text, "", "", "") &
                                            File.GetLastWriteTime(sGedFiNaO))
                                        Else
                                            Base.HeaderAddInfoS(sBuff, iBuff, Base.InsDat(lMb(34),
                                           Text & "  - V " & PgmVers, "", "", ""),
                                           Base.InsDat(lMb(35), txtGedDatei.Text, "", "", "") &
                                           File.GetLastWriteTime(sGedFiNaO))
                                        End If
                                        sBuf = Join(sBuff, "¤")
                                        GedAus()
                                    ' The trailer is not written inside the loop. For a file
                                    ' ending in "0 TRLR" the buffer then holds just the trailer,
                                    ' and a fresh "0 TRLR" is written after the GED block.
                                    Case "T"c                                   ' Trailer - keine Aktion
                                    ' Every other level-0 record, such as FAM, SOUR or a second
                                    ' HEAD, is written unchanged.
                                    Case Else                                      ' alle anderen Typen
                                        GedAus()
                                End Select
                                ' Must follow the flush above, because FindRtyp replaces sBuf with
                                ' the new first line.
                                cRtyp = FindRtyp()

                            Else                                                ' Datenzeile anfügen
                                ' Sub-lines are appended after "¤"; GedAus turns each part back
                                ' into one output line.
                                sBuf &= "¤" & sData
                            End If
                        End If
                        sData = oFiR.ReadLine
                    Loop
                    ' Without a final "0 TRLR" the last record is still buffered and is written
                    ' here, an INDI record with its block.
                    If cRtyp <> "T"c Then
                        GedAus()
                        If cRtyp = "I"c Then
                            ' Written through GedAus(sTag), so iCntGedN counts these lines just
                            ' like the in-loop block writes.
                            For Each sTag As String In aIndiTag
                                GedAus(sTag)
                            Next
                            iCntIndiBlock += 1
                        End If
                    End If
                    ' The GED block comes after the last record and before the trailer, so it
                    ' stays inside the GEDCOM file.
                    For iZähl = 0 To aGedTag.Count - 1
                        oFiW.WriteLine(aGedTag(iZähl))
                        iCntGedN += 1
                    Next
                    ' iCntGedBlock ends as 1 when the GED block had lines, otherwise 0.
                    If aGedTag.Count > 0 Then iCntGedBlock += 1
                    ' The trailer is written fresh, whether or not the source had one.
                    GedAus("0 TRLR")

                    oFiR.Close()
                    oFiW.Close()
                    oFiLog.WriteLine("")                                            ' Leerzeile nach EinleseFehler
                    ' Logs the number of INDI records that received the block and whether the GED
                    ' block was added.
                    oFiLog.WriteLine(Now() & lMb(36) & Base.InsDat(lMs(2), iCntIndiBlock.ToString("#,##0"),
                                     iCntGedBlock.ToString("#,##0"), "", ""))
                    oFiLog.WriteLine(vbCrLf & iCntGedO.ToString("#,##0") & lMb(37))
                    oFiLog.WriteLine(iCntGedN.ToString("#,##0") & lMb(38))
                    oFiLog.Close()
                    ' lMb(36) starts with ": ", and Substring(2) drops it for the status bar: ":
                    ' Completion of conversion" shows as "Completion of conversion".
                    WriteTss(lMb(36).Substring(2) &
                        Base.InsDat(lMs(2), iCntIndiBlock.ToString("#,##0"), iCntGedBlock.ToString("#,##0"), "", ""))     ' Endemeldung                    
                    cmdEditLog.Focus()
                End If
            End If
        Else
            ' Only a "¤" in a block file leads here; the output file was never created.
            oFiLog.WriteLine(lMs(4))
            oFiLog.Close()
        End If

    End Sub
    ''' <summary>
    ''' Skips the first line, then scans the header until the first level-0 line or a "1 CHAR" line.
    ''' Returns True only when Base.GetMerkmal, applied to the upper-cased CHAR line, yields
    ''' "UTF-8"; "1 CHAR utf-8" therefore counts. A header without CHAR gives False.
    ''' </summary>
    Private Function IsCharUtf8(fina As String) As Boolean                          ' utf-8-kodierung ?
        Dim BoRet As Boolean = False
        Dim sData As String
        Dim oFiR As New StreamReader(fina, Encoding.Default)                        ' Prüfen ob ges als Text 
        oFiR.ReadLine()
        sData = oFiR.ReadLine
        Do While Not sData Is Nothing
            sData = sData.Trim
            If sData.Length <> 0 Then
                If sData.StartsWith("0") Then                                       ' Record ohne CHAR ???
                    Exit Do
                ElseIf sData.StartsWith("1 CHAR") Then
                    BoRet = (Base.GetMerkmal(sData.Trim.ToUpper()) = "UTF-8")
                    Exit Do
                End If
            End If
            sData = oFiR.ReadLine
        Loop
        oFiR.Close()
        Return BoRet
    End Function
    Private Function FindRtyp() As Char                                             ' Findet Satz-Art des Records
        sBuf = sFrst
        Return If(sFrst Like "0 @*@ INDI*", "I"c,
                      If(sFrst.StartsWith("0 TRLR"), "T"c, "X"c))
    End Function
#End Region

#Region "Ausgabe"
    ''' <summary>
    ''' Writes one line and counts it in iCntGedN.
    ''' </summary>
    Private Sub GedAus(sTxt As String)                                              ' GedcomZeile (sTxt) ausgeben
        oFiW.WriteLine(sTxt)
        iCntGedN += 1
    End Sub
    ''' <summary>
    ''' Writes the buffered record, one output line per "¤"-separated part; a buffer without "¤"
    ''' gives a single line.
    ''' </summary>
    Private Sub GedAus()                                                            ' Buffer (sBuff) ausgeben
        sBuff = sBuf.Split("¤"c)
        iBuff = sBuff.Length
        If iBuff <> 0 Then
            For i As Integer = 0 To iBuff - 1
                oFiW.WriteLine(sBuff(i))
                iCntGedN += 1
            Next
        End If
    End Sub
    ''' <summary>
    ''' The status bar keeps the marker for its colouring, and the log gets the text without it.
    ''' "[?|$!]*" matches a first character of "?", "|", "$" or "!". Errors writing the log are
    ''' ignored.
    ''' </summary>
    Private Sub WriteOutLT(sTxt As String)                                          ' Line-Text ausgeben
        WriteTss(sTxt)
        If sTxt Like "[?|$!]*" Then sTxt = sTxt.Substring(1)                        ' mit meldungs-Kennung
        Try
            oFiLog.WriteLine(sTxt)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Resets both labels, then picks by the first character. "!" means red and "?" means highlight
    ''' in the main label; "|" means red and "$" means highlight in the second label. Other text is
    ''' plain in the main label. The marker is removed and a space is put in front; an empty text
    ''' just clears the bar.
    ''' </summary>
    Private Sub WriteTss(sTxt As String)                                            ' Text im tssLabel ausgeben
        tssLabel.Visible = True
        tssLabelB.Visible = False
        tssLabel.Text = ""
        tssLabel.ForeColor = SystemColors.ControlText
        tssLabelB.Text = ""
        tssLabelB.ForeColor = SystemColors.ControlText
        If sTxt.Length > 0 Then
            If sTxt.StartsWith("!") Then
                tssLabel.ForeColor = Color.Red
                tssLabel.Text = " " & sTxt.Remove(0, 1)
            ElseIf sTxt.StartsWith("?") Then
                tssLabel.ForeColor = SystemColors.Highlight
                tssLabel.Text = " " & sTxt.Remove(0, 1)
            ElseIf sTxt.StartsWith("|") Then
                tssLabel.Visible = False
                tssLabelB.Visible = True
                tssLabelB.ForeColor = Color.Red
                tssLabelB.Text = " " & sTxt.Remove(0, 1)
            ElseIf sTxt.StartsWith("$") Then
                tssLabel.Visible = False
                tssLabelB.Visible = True
                tssLabelB.ForeColor = SystemColors.Highlight
                tssLabelB.Text = " " & sTxt.Remove(0, 1)
            Else
                tssLabel.Text = " " & sTxt
            End If
        End If
    End Sub
#End Region

#Region "Sprach-Texte"
    ''' <summary>
    ''' Sets the form texts and the lMs, lMb and lMl tables for German or English. "%1" and "%2" in
    ''' these texts are filled later by Base.InsDat. A new index must be added to both branches.
    ''' </summary>
    Private Sub GetLngData(ByVal boDe As Boolean)
        If boDe Then                                                                ' Formular
            Text = "GSP Spezial - " & sPgmName
            lblTitel.Text = "Zufügen Textblöcke zu INDI Datensätze + ged-Datei"
            tabBase.Text = " Basis Daten "
            tabExplGen.Text = " Erklärung "
            lblExplain1.Text = "Programm liest jeden Datensatz ein und fügt die Inhalte der unten geladenen Textdateien an jeden INDI Datensatz" & vbCrLf &
                "bzw. ans Ende der ged-Datei ein. Eine neue ged-Datei wird als ""* _aai.ged"" geschrieben. Eine log-Datei wird erstellt."
            grpGedDatei.Text = "Verarbeitung der ged-Datei"
            lblGedNeu.Text = "Ergebnis-Datei - gespeichert unter:"
            grpTxtFiles.Text = "Auswahl der Textdateien für die beiden Textblöcke"
            lblIndi.Text = "INDI Block:"
            lblGed.Text = "GED Block:"
            cmdNeu.Text = "&Neu"
            cmdClose.Text = "S&chließen"
            lblGenExpl24.Text = "Es erfolgt keine Prüfung der ged-Datei auf Struktur- oder Datenfehler! Hier helfen die ""GSP Analyse- und Validier-Programme""."
            ToolTip1.SetToolTip(cmdGedLade, "Öffnet Standard Dialog zum Laden einer ged-Datei")
            ToolTip1.SetToolTip(cmdEditGed, "Editieren der ged-Datei mittels Texteditor bzw. GedShow")
            ToolTip1.SetToolTip(cmdEditTxtN, "Editieren der ged-Datei mittels Texteditor bzw. GedShow")
            ToolTip1.SetToolTip(cmdNeu, "Initialisiere Einträge")
            ToolTip1.SetToolTip(cmdStart, "Startet der Analyse")
            ToolTip1.SetToolTip(cmdEditLog, "Editieren der log-Datei mittels Texteditor")
            ToolTip1.SetToolTip(cmdClose, "Schliesst das Programm")
            ToolTip1.SetToolTip(cmdInfo, "Zeigt Speicherort der ini-Datei an")
            ToolTip1.SetToolTip(cmdIndiBlockLade, "Öffnet Standard Dialog zum Laden der txt-Datei" & vbCrLf &
                "mit den am Ende jeden INDI Datensatz anzufügenden INDI Block.")
            ToolTip1.SetToolTip(cmdGedBlockLade, "Öffnet Standard Dialog zum Laden der txt-Datei" & vbCrLf &
                "mit den am Ende der ged-Datei anzufügenden GED Block.")
            ' Dialog filter syntax: description, "|", then the file pattern.
            lMs(0) = "Textdatei (*.txt)|*.txt"
            lMs(1) = "Zeile Nr. %1: ""%2"" -> Ziffer + Tag fehlerhaft"
            lMs(2) = " - Blöcke eingefügt INDI: %1,  GED: %2"
            ' The caller appends the line number directly after the last text.
            lMs(3) = "Die Textdatei" & vbCrLf & "%1" &
                        vbCrLf & "kann nicht korrekt verarbeitet werden." & vbCrLf &
                  "Sie enthält das Zeichen ""¤"", das vom Programm als Steuerzeichen verwendet wird." & vbCrLf &
                  "Dies tritt eigentlich nur dann auf, wenn keine korrekte ""utf-8"" Kodierung vorliegt" &
                  " und z.B. die Umlaute nicht als Umlaut dargestellt sind." & vbCrLf &
                  "Gefunden in Zeile-Nr: "
            lMs(4) = "Abbruch wegen ""¤"" Fehler in Textdatei"
            lMb(0) = "Programm Nachricht"
            lMb(1) = "Fehlernachricht in Modul [ %1 ] bei" & vbCrLf &
                    """%2"":"
            lMb(2) = "Info über Ausnahmefehler / Datei Fehler"
            ' The leading "!" turns this text red in WriteTss.
            lMb(3) = "! Aktion abgebrochen"
            lMb(4) = ""
            lMb(5) = ""
            lMb(6) = "!%1-Datei nicht gefunden - bitte korrigieren !!"
            lMb(8) = "Datei konnte nicht gespeichert werden."
            ' The help file name differs by language; CmdHilfe looks for it in the ini folder and
            ' then the program folder.
            lMb(12) = sPgmName & ".pdf"
            lMb(13) = " nicht gefunden"
            lMb(14) = "!Mindestens 1 der beiden ged-Dateien fehlt"
            lMb(15) = "!Fehler in Definitionen - Korrigiere rote Felder"
            lMb(16) = ""
            lMb(17) = ""
            ' Becomes field 0 of the ini line, which TransIniData skips.
            lMb(18) = "// ini-Datei von " & sPgmName & ", Version "
            lMb(19) = ""
            lMb(20) = "Lade eine ged-Datei + wähle Definitionen"
            lMb(21) = "Datendateien (*.ged)|*.ged"
            lMb(22) = "Die ged-Datei kann nicht korrekt verarbeitet werden." & vbCrLf &
                  "Sie enthält das Zeichen ""¤"", das vom Programm als Steuerzeichen verwendet wird." & vbCrLf &
                  "Dies tritt eigentlich nur dann auf, wenn durch ""copy + paste"" Daten" &
                  " mit Umlauten aus anderen Dateien mit unterschiedlichem Zeichensatz eingefügt wurden." & vbCrLf &
                  "Das ""Gedcom Analyse"" Programm zeigt optional die betreffenden Zeilen-Nrn."
            lMb(23) = "!Die ged-Datei muss utf-8 kodiert sein. Bitte mit dem Konverter korrigieren!"
            lMb(24) = "! keine Daten in ged-Datei gefunden"
            lMb(25) = """0 HEAD"" Zeile fehlt in ged-Datei"
            lMb(26) = ""
            lMb(27) = ""
            lMb(28) = "Erstellt am "
            lMb(29) = "Basis: """
            lMb(30) = """ vom "
            lMb(31) = "Ergebnisdatei: """
            ' Follows a timestamp in the log, which is why it starts with ": ".
            lMb(32) = ": Start lesen der %1-Datei"
            lMb(33) = "Zeilen gelesen - "
            lMb(34) = "modifiziert durch ""%1"" "
            lMb(35) = "aus Originaldatei ""%1"" vom: "
            ' The leading ": " is removed before this text appears in the status bar.
            lMb(36) = ": Abschluss der Konvertierung"
            lMb(37) = " - Zeilen gelesen aus Basis-Datei"
            lMb(38) = " - Zeilen geschrieben in Ergebnis-Datei"
            lMb(39) = ""
            lMb(40) = ""
            lMl(0) = "Wegen fehlender Lizenz keine Ausgabe möglich"
            lMl(1) = "nicht lizenziert"
            lMl(2) = "Diese Version von ""%1"" ist nicht mehr lauffähig." & vbCrLf &
                "Bitte besorgen Sie sich eine neue Version"
            lMl(7) = vbCrLf & "Gespeicherte Lizenzen:"
            lMl(8) = vbCrLf & "Keine Lizenz gefunden"
            lMl(9) = "%1 Ordner + Lizenzen"
            ' "%1" is the program folder and "%2" the data folder; the license info from
            ' GetLicInfo is appended after it in the Info tooltip.
            lMl(10) = "Programmordner:" & vbCrLf & "%1" & vbCrLf & "Datenordner:" & vbCrLf & "%2"
        Else                                                                        ' englisch
            ' The English branch fills the same indexes with the same roles as the German one.
            Text = "GSP Special - " & sPgmName
            lblTitel.Text = "Adding Blocks of Text to INDI Records + ged File"
            tabBase.Text = " Base data "
            tabExplGen.Text = " Explanation "
            lblExplain1.Text = "Program reads each record and adds the contents of the text files loaded below to each INDI record" & vbCrLf &
                "or to the end of the ged file. A new ged file is written as ""* _aai.ged"". A log file is created."
            grpGedDatei.Text = "Processing of the ged file"
            lblGedNeu.Text = "Modified file - stored as:"
            grpTxtFiles.Text = "Selection of the text files for the two text blocks"
            lblIndi.Text = "INDI Block:"
            lblGed.Text = "GED Block:"
            cmdNeu.Text = "&New"
            cmdClose.Text = "&Close"
            lblGenExpl24.Text = "There is no check of the ged file for structure or data errors!" & vbCrLf &
                "This is where the ""GSP Analysis and Validation Programs"" help."
            ToolTip1.SetToolTip(cmdGedLade, "Selection of ged data file")
            ToolTip1.SetToolTip(cmdEditGed, "Edit the ged-file by text editor resp. GedShow")
            ToolTip1.SetToolTip(cmdEditTxtN, "Edit the ged-file by text editor resp. GedShow")
            ToolTip1.SetToolTip(cmdNeu, "Initialize values")
            ToolTip1.SetToolTip(cmdStart, "Start of analysis")
            ToolTip1.SetToolTip(cmdEditLog, "Edit the log-file by text editor")
            ToolTip1.SetToolTip(cmdClose, "Exits the program")
            ToolTip1.SetToolTip(cmdInfo, "Displays location of the ini file")
            ToolTip1.SetToolTip(cmdIndiBlockLade, "Selection of the text file" & vbCrLf &
                "with the INDI block to be added at the end of each INDI record.")
            ToolTip1.SetToolTip(cmdGedBlockLade, "Selection of the text file" & vbCrLf &
                "with the GED block to be added at the end of the ged file.")
            lMs(0) = "Text file (*.txt)|*.txt"
            lMs(1) = "Line nbr %1: ""%2"" -> Digit + Tag missing"
            lMs(2) = " - Blocks inserted INDI: %1,  GED: %2"
            lMs(3) = "The text file" & vbCrLf & "%1" &
                        vbCrLf & "can't be processed correctly." & vbCrLf &
                  "The file contains the special character ""¤"", which is used as control character by the program." & vbCrLf &
                  "This actually only occurs if there is no correct ""utf-8"" coding existing" &
                  " and e.g. an Umlaut is not presented as Umlaut." & vbCrLf &
                  "Found in line nbr: "
            lMs(4) = "Cancelled due to ""¤"" error in text file"
            lMs(5) = "Speicherplatz der ini-Datei"
            lMb(0) = "Program Message"
            lMb(1) = "Error message in Module [ %1 ] for" & vbCrLf &
                    """%2"":"
            lMb(2) = "Info about Exception error / File operation error"
            lMb(3) = "! Action cancelled"
            lMb(4) = ""
            lMb(5) = ""
            lMb(6) = "!%1-file not found - please correct!"
            lMb(8) = "File couldn't be saved."
            ' The English help file name carries the "_e" suffix.
            lMb(12) = sPgmName & "_e.pdf"
            lMb(13) = " not found"
            lMb(14) = "!At least 1 of the 2 ged-files missing"
            lMb(15) = "!Error in definitions - Correct red fields"
            lMb(16) = ""
            lMb(17) = ""
            lMb(18) = "// ini-file of " & sPgmName & ", version "
            lMb(19) = ""
            lMb(20) = "Load a ged-file + specify definitions"
            lMb(21) = "Data files (*.ged)|*.ged"
            lMb(22) = "The ged-file can't be processed correctly by the program." & vbCrLf &
                  "The file contains the special character ""¤"", which is used as control character by the program." & vbCrLf &
                  "Please change the character in the ged-file." & vbCrLf &
                  "The ""Gedcom Analysis"" progrmm lists by option the affected line numbers."
            lMb(23) = "!Die ged-Datei muss utf-8 kodiert sein. Bitte mit dem Konverter korrigieren!"
            lMb(24) = "! No data found in ged-file"
            lMb(25) = "!1st Line of the ged-File must start with ""0 HEAD"""
            lMb(26) = ""
            lMb(27) = ""
            lMb(28) = "Created on: "
            lMb(29) = "Base: """
            lMb(30) = """ from: "
            lMb(31) = "Modified file: """
            lMb(32) = ": Start reading %1-file"
            lMb(33) = "Lines read - "
            lMb(34) = "modified by ""%1"" "
            lMb(35) = "from original file ""%1"" from: "
            lMb(36) = ": Completion of conversion"
            lMb(37) = " - lines read from original file"
            lMb(38) = " - lines written to modified file"
            lMb(39) = ""
            lMb(40) = ""
            lMl(0) = "Due to missing license no output possible"
            lMl(1) = "not licensed"
            lMl(2) = "This version of ""%1"" will no longer run." & vbCrLf &
                "Please look for a new version"
            lMl(7) = vbCrLf & "Stored licenses:"
            lMl(8) = vbCrLf & "No license found"
            lMl(9) = "%1 folders + licenses"
            lMl(10) = "Program folder:" & vbCrLf & "%1" & vbCrLf & "Data folder:" & vbCrLf & "%2"
        End If
    End Sub
#End Region

End Class
