Partial Module AppUtilities

#Region "GetFilter"

    Friend Function GetOsDescription() As String
        Dim filter As String = "Unknown"
        Try
            Dim os As OperatingSystem = Environment.OSVersion
            Select Case os.Platform
                Case PlatformID.Win32S
                    filter = "Windows 3.1"

                Case PlatformID.Win32Windows
                    Select Case os.Version.Minor
                        Case 0
                            filter = "Windows 95"

                        Case 10
                            If os.Version.Revision.ToString() = "2222A" Then
                                filter = "Windows 98SE"
                            Else
                                filter = "Windows 98"
                            End If

                        Case 90
                            filter = "Windows Me"
                    End Select

                Case PlatformID.Win32NT
                    Select Case os.Version.Major
                        Case 3
                            filter = "Windows NT 3.51"

                        Case 4
                            filter = "Windows NT 4.0"

                        Case 5
                            Select Case os.Version.Minor
                                Case 0
                                    filter = "Windows 2000"

                                Case 1
                                    filter = "Windows XP"

                                Case 2
                                    filter = "Windows Server 2003"
                            End Select

                        Case 6

                            Dim maj = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows NT\CurrentVersion", "ProductName", String.Empty).ToString

                            If maj.Contains("Windows 10") Then
                                filter = "Windows 10"

                            ElseIf maj.ToLower.Contains("windows 8") Then
                                If maj.ToLower.Contains("windows 81") Then
                                    filter = "Windows 8.1"
                                ElseIf maj.ToLower.Contains("window 8 Pro") Then
                                    filter = "Windows 8 Pro"
                                Else
                                    filter = "Windows 8"
                                End If
                            Else
                                filter = StrConv(maj, VbStrConv.ProperCase)
                            End If

                    End Select

                Case PlatformID.WinCE
                    filter = "Windows CE"
                Case PlatformID.Unix
                    filter = "Unix"
            End Select

            If filter <> "Unknown" Then
                filter = filter & " (Build " & os.ServicePack.ToString
            End If
            os = Nothing

        Catch ex As Exception
            WriteLog(ErrorPrefix & ex.TargetSite.Name & " - " & ex.Message, True, False)
            filter = "Unknown"
        End Try

        Try

            If filter.Contains("Windows 10") Then
                Dim trm As String = IIf(My.Computer.Registry.LocalMachine.OpenSubKey("SYSTEM\CurrentControlSet\Control\ProductOptions").GetValue("ProductType").ToString().Contains("WinNT"), "Pro", "Home")
                filter = filter.Trim & " " & trm & "}"
            End If

        Catch ex As Exception
        End Try

        Return filter
    End Function

#End Region

#Region "GetUpdate"

    Friend LocalFilePath As String
    Friend HistoryMinutes As Integer
    Friend UpdateUrl As String


    Friend Function DownloadUpdateIfConfirmed() As Boolean
        Dim myExists As Boolean = False


        Try

            If FileIO.FileSystem.FileExists(LocalFilePath) Then Return True

            Try
                For Each oldFile In IO.Directory.GetFiles(GetFolderPath(LocalFilePath), "CC_SFXUpdate_*.exe")
                    IO.File.Delete(oldFile)
                Next
            Catch
            End Try


            If MsgBox("Search for newer version of pridarix?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.Question, "SEARCH WEB") = MsgBoxResult.Yes Then

                WriteLog("Search For Newer Version", True, False)

                Try

                    Dim myWc As New System.Net.WebClient

                    myWc.DownloadFile(UpdateUrl, LocalFilePath)
                    myWc.Dispose()

                Catch ex As Exception
                    WriteLog(ex.ToString, True, False)
                End Try

                If FileIO.FileSystem.FileExists(LocalFilePath) Then
                    myExists = True
                Else
                    MsgBox("FILE NOT DOWNLOADED!", MsgBoxStyle.OkOnly, "UPDATE")
                End If

            End If

        Catch ex As Exception
            WriteLog(ex.Message.ToString, True, False)
        End Try

        Return myExists

    End Function


#End Region

#Region "Limit Notify"

    Friend MaxEntries As Integer, EntryCount As Integer, Entries() As ItemState


    Friend Sub ResetTimestamps()

        Dim dateLim As DateTime = Now.AddDays(-2)

        For x As Integer = 0 To MaxEntries - 1
            Entries(x).CallTime = dateLim
        Next

        EntryCount = 0

    End Sub

    Private Sub AddEntry(ByVal strNum As String)

        If EntryCount < MaxEntries Then
            Entries(EntryCount).Number = strNum
            Entries(EntryCount).CallTime = Now
            EntryCount += 1
        Else
            WriteLog("NOTIFY ~ Number call limit is exceeded.", True, False)
        End If

    End Sub

    Friend Function IsRecentlyLogged(ByVal strNum As String) As Boolean
        Dim myRet As Boolean = False

        If HistoryMinutes > 0 Then
            RemoveExpiredEntries()

            For x As Integer = 0 To EntryCount - 1
                If strNum = Entries(x).Number Then
                    myRet = True
                    Exit For
                End If
            Next
        End If

        Return myRet

    End Function

    Private Sub RemoveExpiredEntries()
        Dim myI As Integer, myY As Integer
        Dim myPrunTime As DateTime = Now.AddMinutes(-1 * HistoryMinutes)
        myY = 0

        For myI = 0 To EntryCount - 1
            If Entries(myI).CallTime >= myPrunTime Then
                Entries(myY) = Entries(myI)
                myY += 1
            End If
        Next myI

        EntryCount = myY

    End Sub

#End Region

End Module
