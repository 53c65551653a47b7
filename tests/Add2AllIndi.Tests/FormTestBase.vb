<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Creates the form behind the licence check and calls its own methods in the order of its Load
''' handler: GetLngData (English), InitFormData, TransIniData. Each test works in its own folder.
''' </summary>
Public MustInherit Class FormTestBase
    Implements IDisposable

    ''' <summary>
    ''' xUnit makes a new instance for each test, so each test gets its own GUID-named temp folder.
    ''' Dispose deletes that folder recursively. The assembly attribute also keeps tests from
    ''' running in parallel.
    ''' </summary>
    Protected ReadOnly sDir As String = Path.Combine(Path.GetTempPath(), "Aai" & Guid.NewGuid().ToString("N"))

    Protected Sub New()
        Directory.CreateDirectory(sDir)
    End Sub

    Protected Function WriteFile(sName As String, ParamArray sLines() As String) As String
        Dim sFile As String = Path.Combine(sDir, sName)
        ' Writes the file as UTF-8 without a byte order mark, one line per argument, each followed
        ' by a newline.
        File.WriteAllLines(sFile, sLines, New UTF8Encoding(False))
        Return sFile
    End Function

    Protected Shared Function NewForm(sGed As String, sIndi As String, sGedBlock As String) As FrmAdd2AllIndi
        ' Builds the ini line: a "//" header, then the ged, INDI block and GED block paths, joined
        ' by "¤". JobTests shows that WriteIniFile produces a line that this path reads back.
        Return NewForm("// ini¤" & sGed & "¤" & sIndi & "¤" & sGedBlock)
    End Function

    Protected Shared Function NewForm(sIniLine As String) As FrmAdd2AllIndi
        Dim oFrm As New FrmAdd2AllIndi
        Run(oFrm, "GetLngData", False)
        Run(oFrm, "InitFormData")
        Run(oFrm, "TransIniData", sIniLine)
        Return oFrm
    End Function

    Protected Shared Sub Run(oFrm As FrmAdd2AllIndi, sName As String, ParamArray oArgs() As Object)
        ' Reflection reaches the form's private instance methods. Any exception the method throws
        ' arrives wrapped in a TargetInvocationException.
        GetType(FrmAdd2AllIndi).GetMethod(sName, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(oFrm, oArgs)
    End Sub

    Protected Shared Sub Click(oFrm As FrmAdd2AllIndi, sName As String)
        ' Event handlers are called with a Nothing sender and EventArgs.Empty.
        Run(oFrm, sName, Nothing, EventArgs.Empty)
    End Sub

    Protected Shared Sub SetField(oFrm As FrmAdd2AllIndi, sName As String, oValue As Object)
        GetType(FrmAdd2AllIndi).GetField(sName, BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(oFrm, oValue)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(sDir, True)
    End Sub
End Class
