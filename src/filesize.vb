Namespace Global.filesize

    ''' <summary>
    ''' Turns a byte count into text with its unit, such as 1536 into "1.5 Kb".
    ''' </summary>
    Public Class filesize

        ''' <summary>
        ''' Picks bytes, Kb, Mb or Gb, dividing by 1024 per step, and keeps at most two decimals.
        ''' </summary>
        Public Function roundObjectSize(ByVal size As Double) As String
            Dim Units() As String = {"bytes", "Kb", "Mb", "Gb"}
            Dim Unit As Integer = 0
            While size >= 1024 AndAlso Unit < Units.Length - 1
                size /= 1024
                Unit += 1
            End While
            Return Math.Round(size, 2) & " " & Units(Unit)
        End Function

    End Class

End Namespace
