Imports System.IO

' Stand-in for the QSS framework's user presets: a set of named values (tags) a user keeps for a
' screen, saved as a text file in the user's Presets folder.
Namespace QSSSystem.QSSNetBase

    Public Class ProcessPreset

        ''' <summary>The tags and their values, in tag order.</summary>
        Public ReadOnly BulkTags As New SortedDictionary(Of String, String)

        Private Shared Function PresetFile(ByVal system As String, ByVal presetId As String, ByVal presetType As String, ByVal presetNumber As String) As String
            Dim folder As String = Path.Combine(QSSGlobal.QSSPathDataQCCUser, "Presets")
            Directory.CreateDirectory(folder)
            Return Path.Combine(folder, String.Join("_", system, presetId, presetType, presetNumber) & ".txt")
        End Function

        Public Sub AddBulkTagValue(ByVal tag As String, ByVal value As String, ByVal appendToExisting As Boolean)
            If appendToExisting AndAlso BulkTags.ContainsKey(tag) Then value = BulkTags(tag) & value
            BulkTags(tag) = value
        End Sub

        ''' <summary>Loads the saved tags; False when the user has no such preset.</summary>
        Public Function GetBulkTags(ByVal system As String, ByVal presetId As String, ByVal presetType As String, ByVal presetNumber As String) As Boolean
            Dim f As String = PresetFile(system, presetId, presetType, presetNumber)
            BulkTags.Clear()
            If Not File.Exists(f) Then Return False
            For Each line As String In File.ReadAllLines(f)
                Dim i As Integer = line.IndexOf(vbTab)
                If i > 0 Then BulkTags(line.Substring(0, i)) = line.Substring(i + 1)
            Next
            Return True
        End Function

        ''' <summary>Saves the tags in place of the user's earlier preset.</summary>
        Public Function SaveBulkTags(ByVal system As String, ByVal presetId As String, ByVal presetType As String, ByVal presetNumber As String) As Boolean
            File.WriteAllLines(PresetFile(system, presetId, presetType, presetNumber), BulkTags.Select(Function(kv) kv.Key & vbTab & kv.Value).ToArray())
            Return True
        End Function
    End Class
End Namespace
