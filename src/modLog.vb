''' <summary>
''' Central error handler used by the other modules. subErro first appends the exception to a log
''' file for the current day and then shows its message in a box. subGravaErro creates the folder
''' chain if it is missing, names the file from the year and the two-digit month and day, and
''' appends a time-stamped line. A failure while logging is shown in its own box and is not
''' rethrown, so the original message is still displayed.
''' </summary>
Module modLog

    Public Sub subErro(ByVal Excepção As Exception)
        subGravaErro(Excepção)
        MsgBox(Excepção.Message, , "Salários - Erro!")
    End Sub

    Private Sub subGravaErro(ByVal Excepção As Exception)
        Try
            Dim Linha As String
            If My.Computer.FileSystem.DirectoryExists("C:\SYNELIA\") = False Then
                My.Computer.FileSystem.CreateDirectory("C:\SYNELIA\")
            End If
            If My.Computer.FileSystem.DirectoryExists("C:\SYNELIA\Salários\") = False Then
                My.Computer.FileSystem.CreateDirectory("C:\SYNELIA\Salários\")
            End If
            If My.Computer.FileSystem.DirectoryExists("C:\SYNELIA\Salários\Erro\") = False Then
                My.Computer.FileSystem.CreateDirectory("C:\SYNELIA\Salários\Erro\")
            End If
            ' The header is written only when the day's file is new, followed by a blank line;
            ' each error then appends one line of time and exception text.
            If My.Computer.FileSystem.FileExists("C:\SYNELIA\Salários\Erro\" & Now.Year & Format(Now.Month, "00") & Format(Now.Day, "00") & ".csv") = False Then
                Linha = "Hora;Erro" & vbCrLf
                My.Computer.FileSystem.WriteAllText("C:\SYNELIA\Salários\Erro\" & Now.Year & Format(Now.Month, "00") & Format(Now.Day, "00") & ".csv", Linha & vbCrLf, True)
            End If
            Linha = Format(Now.Hour, "00") & ":" & Format(Now.Minute, "00") & ":" & Format(Now.Second, "00") & ";" & Excepção.ToString & vbCrLf
            My.Computer.FileSystem.WriteAllText("C:\SYNELIA\Salários\Erro\" & Now.Year & Format(Now.Month, "00") & Format(Now.Day, "00") & ".csv", Linha, True)
        Catch ex As Exception
            MsgBox("Erro a gravar erro -> modLog -> subGravaErro " & vbCrLf & ex.Message)
        End Try
    End Sub

End Module
