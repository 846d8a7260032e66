' ErrorLogger appends each message, prefixed with the current time, to errorlog.txt in the
' executing assembly's folder, creating the file on first use. It then sets bErrorTriggered on
' this instance and shows the text in a message box.
Imports System.IO
Imports System.Reflection

Public Class ErrorLogger

    Dim startuppath As String = Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location)
    Dim log As String = startuppath + "\errorlog.txt"
    Public bErrorTriggered As Boolean = False
    Public bInternetConnection As Boolean = False
    Public Sub save_error(ByVal Error_text As String)

        If File.Exists(log) Then
            Using sw As StreamWriter = File.AppendText(log)
                sw.WriteLine(Now & " " & Error_text)
            End Using
        Else
            Using sw As StreamWriter = File.CreateText(log)
                sw.WriteLine(Now & " " & Error_text)
            End Using
        End If
        bErrorTriggered = True
        MessageBox.Show(Error_text & " Error has been logged.")
    End Sub

    Public Sub SendEmail()
    End Sub
End Class
