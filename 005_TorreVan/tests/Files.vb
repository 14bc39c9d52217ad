''' <summary>A temporary folder per test class, and the Open XML validator's findings for a file.</summary>
Public MustInherit Class FileTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit makes a new instance for each test, so every test gets its own GUID-named folder under
    ''' the temp path.
    ''' </summary>
    Protected ReadOnly Dir As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "TorreVan.Tests", Guid.NewGuid().ToString("N"))).FullName

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Deletes the folder along with everything written into it.
        Directory.Delete(Dir, True)
    End Sub

    Protected Function F(name As String) As String
        Return Path.Combine(Dir, name)
    End Function

    Protected Shared Function Invalid(pkg As OpenXmlPackage) As String()
        ' A finding without a path gives Nothing, which concatenates as empty text.
        Return New DocumentFormat.OpenXml.Validation.OpenXmlValidator().Validate(pkg).Select(Function(e) e.Path?.XPath & ": " & e.Description).ToArray()
    End Function

    Protected Shared Function Png(width As Integer, height As Integer) As Byte()
        Using bmp As New System.Drawing.Bitmap(width, height), ms As New MemoryStream()
            ' At 96 dpi one pixel is 9525 EMU.
            bmp.SetResolution(96, 96)
            bmp.Save(ms, System.Drawing.Imaging.ImageFormat.Png)
            Return ms.ToArray()
        End Using
    End Function
End Class
