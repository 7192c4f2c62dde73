' Replacement for the Basler.ConfigSettings library, which cannot be had here: the user's settings,
' one instance, kept as "name=value" lines in a file in the user's application-data folder.
' Without a file every setting has its default.
Imports System.IO
Imports System.Reflection

Namespace Basler.ConfigSettings

    Public Class UserSettings

        Public Class CommunicationsClass
            Public Port As Integer = 1
            Public Baudrate As String = "9600"
            Public ByteFormat As String = "N,8,1"
            Public Duplex As String = "OFF"
            Public LinefeedIn As String = "OFF"
            Public LinefeedOut As String = "OFF"
            Public XonXoff As String = "OFF"
            Public RtsCts As String = "OFF"
            Public Connection As String = ""
        End Class

        Public Class FunctionKeysClass
            Inherits Dictionary(Of String, String)
        End Class

        Public Shared ReadOnly FilePath As String =
            Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "BESTview", "UserSettings.txt")

        Private Shared instance As UserSettings

        Public Communications As New CommunicationsClass
        Public AnalogChannels As String = ""
        Public DigitalChannels As String = ""
        Public DeviceAddress As String = ""
        Public FunctionKeys As New FunctionKeysClass

        Public Shared ReadOnly Property [Get] As UserSettings
            Get
                If instance Is Nothing Then
                    instance = New UserSettings
                    If File.Exists(FilePath) Then instance.Load(File.ReadAllLines(FilePath))
                End If
                Return instance
            End Get
        End Property

        Public Sub Save()
            Dim lines As New List(Of String)
            For Each owner As Object In New Object() {Me, Communications}
                For Each field As FieldInfo In SettingFields(owner)
                    lines.Add(field.Name & "=" & Convert.ToString(field.GetValue(owner)))
                Next
            Next
            For Each key As KeyValuePair(Of String, String) In FunctionKeys
                lines.Add("FunctionKeys." & key.Key & "=" & key.Value)
            Next
            Directory.CreateDirectory(Path.GetDirectoryName(FilePath))
            File.WriteAllLines(FilePath, lines)
        End Sub

        Private Sub Load(ByVal lines() As String)
            For Each line As String In lines
                Dim split As Integer = line.IndexOf("="c)
                If split < 0 Then Continue For
                Dim name As String = line.Substring(0, split)
                Dim value As String = line.Substring(split + 1)
                If name.StartsWith("FunctionKeys.") Then
                    FunctionKeys(name.Substring("FunctionKeys.".Length)) = value
                    Continue For
                End If
                For Each owner As Object In New Object() {Me, Communications}
                    For Each field As FieldInfo In SettingFields(owner)
                        If field.Name = name Then field.SetValue(owner, Convert.ChangeType(value, field.FieldType))
                    Next
                Next
            Next
        End Sub

        ' The settings that are plain values: every public field of type Integer or String.
        Private Shared Function SettingFields(ByVal owner As Object) As IEnumerable(Of FieldInfo)
            Return Array.FindAll(owner.GetType().GetFields(BindingFlags.Public Or BindingFlags.Instance),
                                 Function(f) f.FieldType Is GetType(String) OrElse f.FieldType Is GetType(Integer))
        End Function

    End Class

End Namespace
