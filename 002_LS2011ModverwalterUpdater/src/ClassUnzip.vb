Imports ICSharpCode.SharpZipLib.Zip

Public Class ClassUnzip
    Public Event UnzipFinishd()

    Dim zipfile As String
    Dim targetfolder As String

    Public Sub New(ByVal zipfile As String, ByVal targetfolder As String)
        Me.zipfile = zipfile
        Me.targetfolder = targetfolder
    End Sub

    ''' <summary>
    ''' Unpacks every entry into targetfolder, replacing files there, and raises UnzipFinishd on
    ''' the calling thread.
    ''' </summary>
    Public Sub UnzipNow()
        Dim zip As New FastZip
        zip.ExtractZip(zipfile, targetfolder, Nothing)
        RaiseEvent UnzipFinishd()
    End Sub
End Class
