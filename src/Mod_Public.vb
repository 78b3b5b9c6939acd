Imports System.IO
Imports System.Windows.Forms
Imports CommunityToolkit.Mvvm.Input
Imports Microsoft.Win32

Module Mod_Public


    ''' <summary>
    ''' Folder of the running executable; the error log is written here.
    ''' </summary>
    Public sAppPath As String = Application.StartupPath
    Public _textData As New TextData
    Public cTextDataVM As New TextDataViewModel
    Public Function ReadTextLines(ByVal FileName As String) As String
        Dim oFile As FileInfo

        oFile = New FileInfo(FileName)
        ' Stays Nothing for an empty file or when reading fails.
        ReadTextLines = Nothing
        Try
            If oFile.Length > 0 Then
                Using sDR = New StreamReader(FileName)
                    Dim Inhalt As String = sDR.ReadToEnd()
                    Inhalt = Replace(Inhalt, " " & vbCrLf, vbCrLf)
                    Inhalt = Replace(Inhalt, " " & vbTab, "")
                    ' CR LF and bare line feeds become CR first, then every CR is expanded, so
                    ' CR LF, CR and LF line endings all end up as CR LF.
                    Inhalt = Replace(Replace(Inhalt, vbCrLf, vbCr), vbLf, vbCr)
                    Inhalt = Replace(Inhalt, vbCr, vbCrLf)
                    Inhalt = Replace(Inhalt, vbCrLf & vbCrLf & vbCrLf, vbCrLf)
                    Inhalt = Trim(Inhalt)
                    Inhalt = Inhalt.Replace(Environment.NewLine + Environment.NewLine, Environment.NewLine)
                    ReadTextLines = Inhalt
                    Exit Function
                End Using
            End If

        Catch ex As Exception
            MsgBox("The file could not be read: " & vbCrLf & ex.Message)
        End Try
    End Function


End Module
