Imports System.IO
Imports System.Xml

''' <summary>
''' The program's hidden-string module. d3Y5 decodes nothing: it returns the text it is given,
''' Nothing where a call gives none.
''' </summary>
Public Module Eb30

    Public Function d3Y5(ByVal text As String, ByVal a As Integer, ByVal b As Integer, ByVal c As Integer) As String
        Return text
    End Function

    ''' <summary>
    ''' Answers an AssemblyResolve request from the assemblies already loaded; Nothing when none fits.
    ''' </summary>
    Public Function FindLoadedAssembly(ByVal key As String, ByVal state As Object, ByVal a As Integer, ByVal e As ResolveEventArgs, ByVal b As Integer) As Object
        Dim wanted = New Reflection.AssemblyName(e.Name).Name
        For Each asm In AppDomain.CurrentDomain.GetAssemblies()
            If asm.GetName().Name = wanted Then Return asm
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' OfficeLedgerForm's ledger: the XML document (Document) kept in a file beside the program (FilePath). A missing
    ''' file starts as an empty LinkedList.
    ''' </summary>
    Public Class LedgerFile
        Public Document As New XmlDocument()
        Public FilePath As String = Path.Combine(Application.StartupPath, "ledger.xml")

        Public Sub New()
            If File.Exists(FilePath) Then
                Document.Load(FilePath)
            Else
                Document.LoadXml("<LinkedList/>")
            End If
        End Sub
    End Class

End Module
