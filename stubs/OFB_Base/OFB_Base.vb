''' <summary>
''' Stand-in for the maker's base library OFB_Base, which is not to be had. It holds only the
''' members that the form calls, each doing its work from the form's arguments. The licence
''' check always refuses.
''' </summary>
Public Class OFB_Base
    ''' <summary>
    ''' The maker's development tree, which a user's machine lacks: both folders are "".
    ''' </summary>
    Public Sub GetProjectDirs(ByRef sAppDir As String, ByRef sLngDir As String)
        sAppDir = ""
        sLngDir = ""
    End Sub

    ''' <summary>
    ''' The ini folder is the user folder (created when missing), the lng folder the program folder.
    ''' The lng file name keeps "-de." under a German UI culture, else it gets "-en.".
    ''' </summary>
    Public Sub DefineDirs_Lng(sAppDir As String, sUsrDir As String, sProjAppDir As String, sProjLngDir As String,
                              ByRef sIniDir As String, ByRef sLngDir As String, ByRef boIniUsrDir As Boolean,
                              sLng() As String, cTyp As Char)
        Directory.CreateDirectory(sUsrDir)
        sIniDir = sUsrDir
        boIniUsrDir = True
        sLngDir = sAppDir
        If Globalization.CultureInfo.CurrentUICulture.TwoLetterISOLanguageName <> "de" Then
            sLng(0) = sLng(0).Replace("-de.", "-en.")
        End If
    End Sub

    ''' <summary>
    ''' The licence check. This stand-in always refuses: no licence name, result 1.
    ''' </summary>
    Public Function GetLizenz(ByRef sLicName As String, sXDat As String, boTestLic As Boolean, sDirs() As String) As Integer
        sLicName = ""
        Return 1
    End Function

    ''' <summary>
    ''' Replaces %1 to %4 in the text by the four values.
    ''' </summary>
    Public Function InsDat(sTxt As String, s1 As String, s2 As String, s3 As String, s4 As String) As String
        Return sTxt.Replace("%1", s1).Replace("%2", s2).Replace("%3", s3).Replace("%4", s4)
    End Function

    ''' <summary>
    ''' Reads the settings shared by the maker's programs from BaseSettings.ini in the ini folder,
    ''' else in the program folder: one line "header¤ged editor¤log editor¤base folder".
    ''' </summary>
    Public Sub GetBaseSetting(sIniDir As String, sAppDir As String, ByRef sGedEdit As String,
                              ByRef sLogEdit As String, ByRef sBaseDir As String, iTyp As Integer)
        Dim Felder() As String = (Get1LineIniFile(sIniDir & "\BaseSettings.ini", sAppDir & "\BaseSettings.ini", False) &
          "¤¤¤").Split("¤"c)
        sGedEdit = Felder(1)
        sLogEdit = Felder(2)
        sBaseDir = Felder(3)
    End Sub

    ''' <summary>
    ''' The first line of the ini file, else of the other one; "" when neither exists.
    ''' </summary>
    Public Function Get1LineIniFile(sIniFile As String, sAltIniFile As String, boFlag As Boolean) As String
        For Each sFina As String In {sIniFile, sAltIniFile}
            If File.Exists(sFina) Then
                Return If(File.ReadLines(sFina, Encoding.Default).FirstOrDefault(), "")
            End If
        Next
        Return ""
    End Function

    ''' <summary>
    ''' The header plus the licence file's non-empty lines, or the none text without any.
    ''' </summary>
    Public Function GetLicInfo(sLicFile As String, sHeader As String, sNone As String) As String
        If File.Exists(sLicFile) Then
            Dim sLines() As String = File.ReadAllLines(sLicFile).Where(Function(s) s.Trim.Length > 0).ToArray()
            If sLines.Length > 0 Then Return sHeader & vbCrLf & String.Join(vbCrLf, sLines)
        End If
        Return sNone
    End Function

    ''' <summary>
    ''' Opens the file in the program, or hands it to the system when no program is named.
    ''' </summary>
    Public Sub EditFile(sFile As String, sProgram As String, sCaption As String, sErrTxt As String)
        Try
            If String.IsNullOrEmpty(sProgram) Then
                Process.Start(sFile)
            Else
                Process.Start(sProgram, """" & sFile & """")
            End If
        Catch ex As Exception
            MessageBox.Show(InsDat(sErrTxt, "EditFile", sFile, "", "") & ex.Message, sCaption,
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' True when the file is not valid UTF-8. Every caller only checks, so nothing is converted.
    ''' </summary>
    Public Function CheckAndConvert2Utf8N(sFile As String, boConvert As Boolean) As Boolean
        Try
            Dim sTxt As String = New UTF8Encoding(False, True).GetString(File.ReadAllBytes(sFile))
            Return False
        Catch ex As DecoderFallbackException
            Return True
        End Try
    End Function

    Public Function GetLinesOfFile(sFile As String) As Integer
        Return File.ReadLines(sFile).Count()
    End Function

    Public Function FileOpen4Read(sFile As String, boUtf8 As Boolean) As StreamReader
        Return New StreamReader(sFile, If(boUtf8, Encoding.UTF8, Encoding.Default))
    End Function

    Public Function FileOpen4Write(sFile As String, boUtf8 As Boolean) As StreamWriter
        Return New StreamWriter(sFile, False, If(boUtf8, New UTF8Encoding(False), Encoding.Default))
    End Function

    ''' <summary>
    ''' Appends "1 NOTE info1" and "2 CONT info2" to the HEAD record's lines and count.
    ''' </summary>
    Public Sub HeaderAddInfoS(ByRef sLines() As String, ByRef iCnt As Integer, sInfo1 As String, sInfo2 As String)
        ReDim Preserve sLines(iCnt + 1)
        sLines(iCnt) = "1 NOTE " & sInfo1
        sLines(iCnt + 1) = "2 CONT " & sInfo2
        iCnt += 2
    End Sub

    ''' <summary>
    ''' A GEDCOM line's value after level and tag: "1 CHAR UTF-8" gives "UTF-8".
    ''' </summary>
    Public Function GetMerkmal(sLine As String) As String
        Dim sParts() As String = sLine.Trim.Split(New Char() {" "c}, 3)
        Return If(sParts.Length > 2, sParts(2).Trim, "")
    End Function
End Class
