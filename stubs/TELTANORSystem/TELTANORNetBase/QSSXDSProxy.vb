Imports System.IO

' Stand-in for the framework's user-settings store (the XDS settings the forms keep their column widths
' and places in): named values by section, kept in a text file per section in the user's Settings folder.
Namespace TELTANORSystem.TELTANORNetBase

    Public Class QSSXDSProxy

        Private Shared Function SectionFile(ByVal section As String) As String
            Dim folder As String = Path.Combine(TELTANORGlobal.TELTANORPathDataQCCUser, "Settings")
            Directory.CreateDirectory(folder)
            Return Path.Combine(folder, "XDS_" & section & ".txt")
        End Function

        Private Shared Function ReadSection(ByVal section As String) As Dictionary(Of String, String)
            Dim d As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            Dim f As String = SectionFile(section)
            If File.Exists(f) Then
                For Each line As String In File.ReadAllLines(f)
                    Dim i As Integer = line.IndexOf("="c)
                    If i > 0 Then d(line.Substring(0, i)) = line.Substring(i + 1)
                Next
            End If
            Return d
        End Function

        ''' <summary>The setting's value, or defaultValue when it was never saved.</summary>
        Public Shared Function SettingValue(ByVal section As String, ByVal name As String, ByVal defaultValue As String) As String
            Dim d As Dictionary(Of String, String) = ReadSection(section)
            Return If(d.ContainsKey(name), d(name), defaultValue)
        End Function

        ''' <summary>
        ''' Saves the setting (or removes it when deleteIt); label is the setting's caption, which only the
        ''' real settings server keeps. Returns 0 when saved.
        ''' </summary>
        Public Shared Function AddSettingsUpdate(ByVal section As String, ByVal name As String, ByVal value As String, ByVal label As String, ByVal deleteIt As Boolean) As Integer
            Dim d As Dictionary(Of String, String) = ReadSection(section)
            If deleteIt Then d.Remove(name) Else d(name) = value
            File.WriteAllLines(SectionFile(section), d.Select(Function(kv) kv.Key & "=" & kv.Value).ToArray())
            Return 0
        End Function
    End Class
End Namespace
