' Stand-in for WMI, the Windows management service, which Mono cannot reach (there is no COM).
' GetObject("winmgmts:...") gives a service whose ExecQuery("Select * from Win32_X") returns one
' object per [Win32_X] section of the text file that the DRAVIRIX_WMI environment variable names.
' In a section each "Name=Value" line is a property; a value with commas is an array. Reading a
' property that the section lacks fails, as it does on WMI.
Imports System.Dynamic
Imports System.IO

Friend Module WmiStandIn

    Public Function GetObject(Optional PathName As String = Nothing, Optional [Class] As String = Nothing) As Object
        Return New WmiService()
    End Function

End Module

Friend Class WmiService

    Public Function ExecQuery(Query As String) As Object
        Dim WmiClass As String = Query.Substring(Query.ToLower().LastIndexOf(" from ") + 6).Trim()
        Dim Instances As New List(Of WmiInstance)
        Dim DataFile As String = Environment.GetEnvironmentVariable("DRAVIRIX_WMI")
        If String.IsNullOrEmpty(DataFile) OrElse Not File.Exists(DataFile) Then Return Instances
        Dim Current As WmiInstance = Nothing
        For Each Line In File.ReadAllLines(DataFile)
            If Line.StartsWith("[") Then
                Current = Nothing
                If String.Equals(Line.Trim("[]".ToCharArray()), WmiClass, StringComparison.OrdinalIgnoreCase) Then
                    Current = New WmiInstance()
                    Instances.Add(Current)
                End If
            ElseIf Current IsNot Nothing AndAlso Line.Contains("=") Then
                Dim Value As String = Line.Substring(Line.IndexOf("="c) + 1)
                Current.Properties(Line.Substring(0, Line.IndexOf("="c))) = If(Value.Contains(","), CObj(Value.Split(","c)), Value)
            End If
        Next
        Return Instances
    End Function

End Class

Friend Class WmiInstance
    Inherits DynamicObject

    Public ReadOnly Properties As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

    Public Overrides Function TryGetMember(binder As GetMemberBinder, ByRef result As Object) As Boolean
        Return Properties.TryGetValue(binder.Name, result)
    End Function

    ''' <summary>
    ''' obj.Name(i) reads one element of an array property; past the end it throws.
    ''' </summary>
    Public Overrides Function TryInvokeMember(binder As InvokeMemberBinder, args() As Object, ByRef result As Object) As Boolean
        If Not Properties.TryGetValue(binder.Name, result) Then Return False
        If args.Length > 0 Then result = CType(result, Array).GetValue(CInt(args(0)))
        Return True
    End Function

End Class
