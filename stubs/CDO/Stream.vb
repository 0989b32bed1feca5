' Stands in for the ADODB COM library (Microsoft ActiveX Data Objects), which can't be had on
' this machine: only the members that CreatMHT.exe calls, written for it.
Namespace ADODB

    Public Enum SaveOptionsEnum
        adSaveCreateOverWrite = 2
    End Enum

    ''' <summary>Holds a message text and writes it to a file.</summary>
    Public Class Stream

        Private Text As String

        Friend Sub New(ByVal text As String)
            Me.Text = text
        End Sub

        ''' <summary>Writes the text to file, overwriting it.</summary>
        Public Sub SaveToFile(ByVal file As String, ByVal options As SaveOptionsEnum)
            IO.File.WriteAllText(file, Text)
        End Sub

        Public Sub Close()
            Text = Nothing
        End Sub
    End Class

End Namespace
