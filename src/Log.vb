Imports System.IO
Imports System.Security.Permissions

Public NotInheritable Class Log
    Private Shared _AppDataFolder As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\" & My.Application.Info.CompanyName & "\" & My.Application.Info.ProductName & "\" & My.Application.Info.Title
    Private Shared _LogFile As String = _AppDataFolder & "\" & "ConvertItLog.txt"
    Private Shared _LogStream As StreamWriter

    ' Note: this is marked private so that the
    ' Log class cannot be instantiated
    Private Sub New()
        ' privatized constructor
    End Sub

    ' Open the Log for writing. Must be called first
    Public Shared Function OpenLog() As Boolean
        Dim res As Boolean = True

        Try
            If _LogStream IsNot Nothing Then
                _LogStream.Close()
                _LogStream = Nothing
            End If

            If System.IO.Directory.Exists(_AppDataFolder) = False Then
                ' make sure dir exists before attempt to create file inside it
                System.IO.Directory.CreateDirectory(_AppDataFolder)
            End If

            'roll over log if it is greater than 48K:
            If System.IO.File.Exists(_LogFile) = True Then
                My.Settings.Reload()
                Dim MaxLogSize As Long = 49152
                Dim CurrentLogSize As Long

                Dim CurrentLogInfo As New FileInfo(_LogFile)
                CurrentLogSize = CurrentLogInfo.Length

                If CurrentLogSize > MaxLogSize Then
                    If System.IO.File.Exists(_LogFile & ".bak") = True Then
                        System.IO.File.Delete(_LogFile & ".bak")
                    End If
                    System.IO.File.Move(_LogFile, _LogFile & ".bak")
                End If
            End If

            _LogStream = New StreamWriter(_LogFile, True)
            _LogStream.AutoFlush = True
            ' Timestamp the app start
            AppendLog("Opened Log")
        Catch ex As System.IO.FileNotFoundException
            ' _LogFile couldn't be created
            res = False
        Catch ex As System.IO.IOException
            ' _LogFile couldn't be created
            res = False
        Catch ex As System.Security.SecurityException
            ' _LogFile couldn't be created
            res = False
        End Try

        Return res
    End Function

    ' Write a timestamped line to the log
    Public Shared Function AppendLog(ByVal [message] As String) As Boolean
        Dim res As Boolean = True

        Try
            _LogStream.WriteLine(Now.ToShortDateString() + " " + Now.ToShortTimeString() + vbTab + [message])
        Catch ex As System.IO.IOException
            ' An error occured writing via _LogStream
            res = False
        Catch ex As System.Security.SecurityException
            ' the stream didn't have permission to write
            res = False
        Catch ex As System.NullReferenceException
            ' the stream was null
            res = False
        End Try

        Return res
    End Function

    ' Close the LogStream object
    Public Shared Function CloseLog() As Boolean
        Dim res As Boolean = True
        Try
            If _LogStream IsNot Nothing Then
                _LogStream.Close()
                _LogStream = Nothing
            End If
        Catch ex As System.IO.IOException
            ' the stream couldn't be closed
            res = False
        Catch ex As System.Security.SecurityException
            ' something went wrong when closing the stream
            res = False
        End Try

        Return res
    End Function

    ' Display the _LogFile in the default text editor
    <SecurityPermission(SecurityAction.LinkDemand, Unrestricted:=True)> _
    Public Shared Function ViewLog() As Boolean
        Dim res As Boolean = True
        Try
            _LogStream.Flush()
            System.Diagnostics.Process.Start(_LogFile)
        Catch ex As System.IO.IOException
            ' An error occured writing via _LogStream
            res = False
        Catch ex As System.Security.SecurityException
            ' _LogFile couldn't be opened
            res = False
        Catch ex As System.NullReferenceException
            ' _LogStream wasn't instantiated
            res = False
        End Try

        Return res
    End Function

    ' Move the current Log to a backup and start a new one
    Public Shared Function ClearLog() As Boolean
        Dim res As Boolean = True
        Try
            If _LogStream IsNot Nothing Then
                _LogStream.Close()
                _LogStream = Nothing
            End If

            If System.IO.Directory.Exists(_AppDataFolder) = False Then
                ' make sure dir exists before attempt to create file inside it
                System.IO.Directory.CreateDirectory(_AppDataFolder)
            End If

            If System.IO.File.Exists(_LogFile) = True Then
                If System.IO.File.Exists(_LogFile & ".bak") = True Then
                    System.IO.File.Delete(_LogFile & ".bak")
                End If
                System.IO.File.Move(_LogFile, _LogFile & ".bak")
            End If

            _LogStream = New StreamWriter(_LogFile, True)
            _LogStream.AutoFlush = True
            AppendLog("Opened Log")
        Catch ex As System.IO.FileNotFoundException
            ' _LogFile couldn't be created
            res = False
        Catch ex As System.IO.IOException
            ' _LogFile couldn't be created
            res = False
        Catch ex As System.Security.SecurityException
            ' _LogFile couldn't be created
            res = False
        End Try

        Return res
    End Function
End Class
