' Test helper: the pages that a test printed on the PDF printer stand-in (stubs/printer.sh: CUPS + cups-pdf).
' cups-pdf writes them into PDF/ of the printing user's home from the password file, whatever $HOME says:
' tests/run names that folder in SUITE_PDF.
Imports System.IO
Imports System.Text.RegularExpressions

''' <summary>A printed PDF as pdfinfo and pdftotext read it. Taken once: the file is deleted after reading.</summary>
Public Class PrintedPdf

    ''' <summary>pdfinfo's report ("Pages: …").</summary>
    Public ReadOnly Info As String
    ''' <summary>The text of each page.</summary>
    Public ReadOnly Pages As String()
    ''' <summary>Each word with its box in points (x, y from the top left, width, height).</summary>
    Public ReadOnly Words As New Dictionary(Of String, RectangleF)

    Public Shared ReadOnly Property Folder As String
        Get
            If Environment.GetEnvironmentVariable("SUITE_PDF") <> "" Then Return Environment.GetEnvironmentVariable("SUITE_PDF")
            Dim entry = File.ReadAllLines("/etc/passwd").Select(Function(l) l.Split(":"c)).First(Function(p) p(0) = Environment.UserName)
            Return Path.Combine(entry(5), "PDF")
        End Get
    End Property

    ''' <summary>The PDFs in the folder now: taken before printing, so that the new one can be told.</summary>
    Public Shared Function Existing() As String()
        Return If(Directory.Exists(Folder), Directory.GetFiles(Folder, "*.pdf"), {})
    End Function

    ''' <summary>Waits for a new, complete PDF (cups prints asynchronously), reads it and deletes it.</summary>
    Public Shared Function Take(before As String()) As PrintedPdf
        Dim deadline As Date = Date.Now.AddSeconds(60)
        Do
            For Each pdf In Existing().Except(before)
                If Complete(pdf) Then
                    Dim printed As New PrintedPdf(pdf)
                    File.Delete(pdf)
                    Return printed
                End If
            Next
            Threading.Thread.Sleep(200)
        Loop While Date.Now < deadline
        Throw New Xunit.Sdk.XunitException("no new PDF in " & Folder)
    End Function

    ''' <summary>A PDF that is still being written lacks its closing %%EOF.</summary>
    Private Shared Function Complete(pdf As String) As Boolean
        Dim bytes = File.ReadAllBytes(pdf)
        Return Text.Encoding.ASCII.GetString(bytes, Math.Max(0, bytes.Length - 32), Math.Min(32, bytes.Length)).Contains("%%EOF")
    End Function

    Private Sub New(pdf As String)
        Info = Run("pdfinfo", """" & pdf & """")
        Pages = Run("pdftotext", """" & pdf & """ -").Split(ChrW(12))
        Dim bbox = Run("pdftotext", "-bbox """ & pdf & """ -")
        For Each m As Match In Regex.Matches(bbox, "<word xMin=""([\d.]+)"" yMin=""([\d.]+)"" xMax=""([\d.]+)"" yMax=""([\d.]+)"">([^<]*)</word>")
            Dim x1 = CSng(Val(m.Groups(1).Value)), y1 = CSng(Val(m.Groups(2).Value))
            Words(m.Groups(5).Value) = New RectangleF(x1, y1, CSng(Val(m.Groups(3).Value)) - x1, CSng(Val(m.Groups(4).Value)) - y1)
        Next
    End Sub

    Private Shared Function Run(tool As String, args As String) As String
        Dim psi As New ProcessStartInfo(tool, args) With {.UseShellExecute = False, .RedirectStandardOutput = True, .StandardOutputEncoding = Text.Encoding.UTF8}
        Using p = Process.Start(psi)
            Dim output = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return output
        End Using
    End Function
End Class
