' Chooses the text file that monitoring data for the current car and operating state goes to, and
' opens the shared writer gswMonitor on it. The Settings_Download table in Settings.mdb remembers,
' per car number, the car type, battery type and EMS version, plus the last file name and cycle
' for each state; idle also stores a time. When the car's row still matches the current globals
' and its file exists under the current download root, that file is reopened for appending.
' Otherwise a new timestamped file is made under "EMS Files\<car>" and the row is updated or
' added. A brand-new file gets the Monitor_Download_Header line before anything else.
Imports System.IO

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the globals gsCarNum, gsState, gsCarType, gsBatteryType, gsngEMSVer, gsParam(2),
    ''' gsTime and gsHDDforDownload, and sets gsDownload_Monitor_File and gswMonitor; those inputs
    ''' must already be set when this is called.
    ''' </summary>
    Public Sub Monitor_Download_File()

        ' Opens the Jet settings database that sits beside the executable. With Share Deny None,
        ' other connections can have the same file open at the same time.
        Dim loDB As New ADODB.Connection
        loDB.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;" & _
                    "Persist Security Info=False;" & _
                    "User ID=Admin;Data Source=" & Application.StartupPath & "\Settings.mdb;" & _
                    "Mode=Share Deny None;Extended Properties=';COUNTRY=0;" & _
                    "CP=1252;LANGID=0x0409';Locale Identifier=1033;Jet OLEDB:System database='';" & _
                    "Jet OLEDB:Registry Path='';Jet OLEDB:Database Password='DB_PASSWORD';" & _
                    "Jet OLEDB:Global Partial Bulk Ops=2"
        loDB.Open()

        Dim rs As New ADODB.Recordset
        Dim rsCount As Integer
        ' A client-side cursor gives an accurate RecordCount, which the search loop below depends
        ' on. The optimistic lock lets the rows be edited and saved with Update.
        rs.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        rs.Open("SELECT * FROM Settings_Download", loDB, ADODB.CursorTypeEnum.adOpenDynamic, _
           ADODB.LockTypeEnum.adLockOptimistic)

        Try
            ' Closes whatever file the previous call left open. On the first call the writer is
            ' still Nothing, and the resulting error is ignored.
            gswMonitor.Close()
        Catch
        End Try
        Dim lbOpen_File As Boolean = False
        Dim lbFile_Reused As Boolean = False
        If rs.RecordCount > 0 Then
            rs.MoveFirst()
            ' Steps through every row in order. Exit For leaves the recordset on the matching row,
            ' and all later field reads and Update calls act on that row. With no match, the loop
            ' runs to the end and the Else branch adds a new row.
            For rsCount = 1 To rs.RecordCount
                If rs.Fields("CarNum").Value = gsCarNum Then
                    lbOpen_File = True
                    Exit For
                End If
                rs.MoveNext()
            Next
        End If

        If lbOpen_File Then
            ' Each state has its own column set (Idle, Charge, Equalize, Drive), so switching
            ' state never overwrites another state's stored file. Both idle states share the Idle
            ' columns. If gsState is none of the listed values, this branch opens no writer, and
            ' gswMonitor stays closed.
            If gsState = "DRIVEIDLE" Or gsState = "CHARGEIDLE" Then
                Try
                    ' VB's And does not short-circuit, so every part is evaluated. Any exception
                    ' here is swallowed and leaves lbFile_Reused False, which falls through to creating
                    ' a new file. The double GetParentPath means a stored file under a different
                    ' download drive or folder is not reused.
                    If rs.Fields("CarType").Value = gsCarType And rs.Fields("BatteryType").Value = gsBatteryType And rs.Fields("EMSVer").Value = CStr(gsngEMSVer) _
                        And rs.Fields("Cycle_Idle").Value = gsParam(2) And rs.Fields("Time_Idle").Value = gsTime _
                        And My.Computer.FileSystem.FileExists(rs.Fields("FileName_Idle").Value) _
                        And My.Computer.FileSystem.GetParentPath( _
                        My.Computer.FileSystem.GetParentPath(rs.Fields("FileName_Idle").Value)) = _
                            gsHDDforDownload & "EMS Files" Then
                        ' The reuse test passed, so the stored path is taken as the current
                        ' monitor file.
                        gsDownload_Monitor_File = rs.Fields("FileName_Idle").Value
                        If Not My.Computer.FileSystem.FileExists(gsDownload_Monitor_File) Then
                            ' A new file starts with the header line so the columns are labelled.
                            ' An existing file is opened with append set to True, so earlier data
                            ' stays in place.
                            gswMonitor = New StreamWriter(gsDownload_Monitor_File, False)
                            gswMonitor.WriteLine(Monitor_Download_Header())
                        Else
                            gswMonitor = New StreamWriter(gsDownload_Monitor_File, True)
                        End If
                        lbFile_Reused = True
                    End If
                Catch
                End Try

                ' Reached when the stored values differ, the file is gone or lies under another
                ' root, or reading a field threw.
                If Not lbFile_Reused Then
                    If Not My.Computer.FileSystem.DirectoryExists(gsHDDforDownload & "EMS Files\" & gsCarNum) Then
                        My.Computer.FileSystem.CreateDirectory(gsHDDforDownload & "EMS Files\" & gsCarNum)
                    End If
                    ' Builds the name as <root>EMS Files\<car>\<car> <ddMMyy HH-mm-ss> <cycle>
                    ' Id.txt. For car "12" and cycle "5", that is "<root>EMS Files\12\12
                    ' <timestamp> 5 Id.txt". Hyphens in the time keep colons out of the file name.
                    ' This two-level layout is what the parent-of-parent check compares against.
                    gsDownload_Monitor_File = gsHDDforDownload & "EMS Files\" & gsCarNum & "\" & gsCarNum & " " & Format(Date.Now, "ddMMyy HH-mm-ss ") & gsParam(2) & " Id.txt"

                    ' Overwrites the found row in place, but only the shared columns and the Idle
                    ' columns. The other states' stored files stay available for reuse. Time_Idle
                    ' is saved here because only the idle reuse test also compares it.
                    rs.Fields("CarType").Value = gsCarType
                    rs.Fields("BatteryType").Value = gsBatteryType
                    rs.Fields("EMSVer").Value = CStr(gsngEMSVer)
                    rs.Fields("FileName_Idle").Value = gsDownload_Monitor_File
                    rs.Fields("Cycle_Idle").Value = gsParam(2)
                    rs.Fields("Time_Idle").Value = gsTime
                    ' Commits the edit, so the next call sees this file as the one to reuse.
                    rs.Update()
                    ' The name carries a to-the-second timestamp, so it is normally new. A file
                    ' with the same name exists only if one was made in the same second, and then
                    ' it is appended to.
                    If Not My.Computer.FileSystem.FileExists(gsDownload_Monitor_File) Then
                        gswMonitor = New StreamWriter(gsDownload_Monitor_File, False)
                        gswMonitor.WriteLine(Monitor_Download_Header())
                    Else
                        gswMonitor = New StreamWriter(gsDownload_Monitor_File, True)
                    End If

                End If

            ElseIf gsState = "CHARGE" Then
                Try
                    ' Same test as the idle case, but without a time comparison. A charge file is
                    ' reused whenever type, battery, version and cycle match and the file is still
                    ' under the current root.
                    If rs.Fields("CarType").Value = gsCarType And rs.Fields("BatteryType").Value = gsBatteryType And rs.Fields("EMSVer").Value = CStr(gsngEMSVer) _
                        And rs.Fields("Cycle_Charge").Value = gsParam(2) And My.Computer.FileSystem.FileExists(rs.Fields("FileName_Charge").Value) _
                        And My.Computer.FileSystem.GetParentPath( _
                        My.Computer.FileSystem.GetParentPath(rs.Fields("FileName_Charge").Value)) = _
                            gsHDDforDownload & "EMS Files" Then
                        gsDownload_Monitor_File = rs.Fields("FileName_Charge").Value
                        If Not My.Computer.FileSystem.FileExists(gsDownload_Monitor_File) Then
                            gswMonitor = New StreamWriter(gsDownload_Monitor_File, False)
                            gswMonitor.WriteLine(Monitor_Download_Header())
                        Else
                            gswMonitor = New StreamWriter(gsDownload_Monitor_File, True)
                        End If
                        lbFile_Reused = True
                    End If
                Catch
                End Try

                ' Starts a fresh charge file and records it in the Charge columns of this car's
                ' row.
                If Not lbFile_Reused Then
                    If Not My.Computer.FileSystem.DirectoryExists(gsHDDforDownload & "EMS Files\" & gsCarNum) Then
                        My.Computer.FileSystem.CreateDirectory(gsHDDforDownload & "EMS Files\" & gsCarNum)
                    End If
                    ' Same naming as the idle file, with the suffix " Ch.txt", so files for each
                    ' state can be told apart in the same car folder.
                    gsDownload_Monitor_File = gsHDDforDownload & "EMS Files\" & gsCarNum & "\" & gsCarNum & " " & Format(Date.Now, "ddMMyy HH-mm-ss ") & gsParam(2) & " Ch.txt"

                    rs.Fields("CarType").Value = gsCarType
                    rs.Fields("BatteryType").Value = gsBatteryType
                    rs.Fields("EMSVer").Value = CStr(gsngEMSVer)
                    rs.Fields("FileName_Charge").Value = gsDownload_Monitor_File
                    rs.Fields("Cycle_Charge").Value = gsParam(2)
                    rs.Update()
                    If Not My.Computer.FileSystem.FileExists(gsDownload_Monitor_File) Then
                        gswMonitor = New StreamWriter(gsDownload_Monitor_File, False)
                        gswMonitor.WriteLine(Monitor_Download_Header())
                    Else
                        gswMonitor = New StreamWriter(gsDownload_Monitor_File, True)
                    End If

                End If

            ElseIf gsState = "EQUALIZE" Then
                Try
                    ' Reuse test for equalize, using the Equalize columns and no time comparison.
                    If rs.Fields("CarType").Value = gsCarType And rs.Fields("BatteryType").Value = gsBatteryType And rs.Fields("EMSVer").Value = CStr(gsngEMSVer) _
                        And rs.Fields("Cycle_Equalize").Value = gsParam(2) And My.Computer.FileSystem.FileExists(rs.Fields("FileName_Equalize").Value) _
                        And My.Computer.FileSystem.GetParentPath( _
                        My.Computer.FileSystem.GetParentPath(rs.Fields("FileName_Equalize").Value)) = _
                            gsHDDforDownload & "EMS Files" Then
                        gsDownload_Monitor_File = rs.Fields("FileName_Equalize").Value
                        If Not My.Computer.FileSystem.FileExists(gsDownload_Monitor_File) Then
                            gswMonitor = New StreamWriter(gsDownload_Monitor_File, False)
                            gswMonitor.WriteLine(Monitor_Download_Header())
                        Else
                            gswMonitor = New StreamWriter(gsDownload_Monitor_File, True)
                        End If
                        lbFile_Reused = True
                    End If
                Catch
                End Try

                ' Starts a fresh equalize file and records it in the Equalize columns.
                If Not lbFile_Reused Then
                    If Not My.Computer.FileSystem.DirectoryExists(gsHDDforDownload & "EMS Files\" & gsCarNum) Then
                        My.Computer.FileSystem.CreateDirectory(gsHDDforDownload & "EMS Files\" & gsCarNum)
                    End If
                    ' Suffix " Eq.txt" marks an equalize file.
                    gsDownload_Monitor_File = gsHDDforDownload & "EMS Files\" & gsCarNum & "\" & gsCarNum & " " & Format(Date.Now, "ddMMyy HH-mm-ss ") & gsParam(2) & " Eq.txt"

                    rs.Fields("CarType").Value = gsCarType
                    rs.Fields("BatteryType").Value = gsBatteryType
                    rs.Fields("EMSVer").Value = CStr(gsngEMSVer)
                    rs.Fields("FileName_Equalize").Value = gsDownload_Monitor_File
                    rs.Fields("Cycle_Equalize").Value = gsParam(2)
                    rs.Update()
                    If Not My.Computer.FileSystem.FileExists(gsDownload_Monitor_File) Then
                        gswMonitor = New StreamWriter(gsDownload_Monitor_File, False)
                        gswMonitor.WriteLine(Monitor_Download_Header())
                    Else
                        gswMonitor = New StreamWriter(gsDownload_Monitor_File, True)
                    End If

                End If

            ElseIf gsState = "DRIVE" Then
                Try
                    ' Reuse test for drive, using the Drive columns and no time comparison.
                    If rs.Fields("CarType").Value = gsCarType And rs.Fields("BatteryType").Value = gsBatteryType And rs.Fields("EMSVer").Value = CStr(gsngEMSVer) _
                        And rs.Fields("Cycle_Drive").Value = gsParam(2) And My.Computer.FileSystem.FileExists(rs.Fields("FileName_Drive").Value) _
                        And My.Computer.FileSystem.GetParentPath( _
                        My.Computer.FileSystem.GetParentPath(rs.Fields("FileName_Drive").Value)) = _
                            gsHDDforDownload & "EMS Files" Then
                        gsDownload_Monitor_File = rs.Fields("FileName_Drive").Value
                        If Not My.Computer.FileSystem.FileExists(gsDownload_Monitor_File) Then
                            gswMonitor = New StreamWriter(gsDownload_Monitor_File, False)
                            gswMonitor.WriteLine(Monitor_Download_Header())
                        Else
                            gswMonitor = New StreamWriter(gsDownload_Monitor_File, True)
                        End If
                        lbFile_Reused = True
                    End If
                Catch
                End Try

                ' Starts a fresh drive file and records it in the Drive columns.
                If Not lbFile_Reused Then
                    If Not My.Computer.FileSystem.DirectoryExists(gsHDDforDownload & "EMS Files\" & gsCarNum) Then
                        My.Computer.FileSystem.CreateDirectory(gsHDDforDownload & "EMS Files\" & gsCarNum)
                    End If
                    ' Suffix " Dr.txt" marks a drive file.
                    gsDownload_Monitor_File = gsHDDforDownload & "EMS Files\" & gsCarNum & "\" & gsCarNum & " " & Format(Date.Now, "ddMMyy HH-mm-ss ") & gsParam(2) & " Dr.txt"

                    rs.Fields("CarType").Value = gsCarType
                    rs.Fields("BatteryType").Value = gsBatteryType
                    rs.Fields("EMSVer").Value = CStr(gsngEMSVer)
                    rs.Fields("FileName_Drive").Value = gsDownload_Monitor_File
                    rs.Fields("Cycle_Drive").Value = gsParam(2)
                    rs.Update()
                    If Not My.Computer.FileSystem.FileExists(gsDownload_Monitor_File) Then
                        gswMonitor = New StreamWriter(gsDownload_Monitor_File, False)
                        gswMonitor.WriteLine(Monitor_Download_Header())
                    Else
                        gswMonitor = New StreamWriter(gsDownload_Monitor_File, True)
                    End If

                End If

            End If

        Else
            ' No row exists for this car yet. A new row is started, and CarNum is set so the
            ' search loop finds it on later calls. Only the current state's columns are filled;
            ' the other states' columns stay empty until that state is first seen.
            rs.AddNew()
            rs.Fields("CarNum").Value = gsCarNum
            rs.Fields("CarType").Value = gsCarType
            rs.Fields("BatteryType").Value = gsBatteryType
            rs.Fields("EMSVer").Value = CStr(gsngEMSVer)


            ' These branches mirror the new-file paths above but write into the freshly added row.
            ' Nothing is compared here because there is no stored file to reuse.
            If gsState = "DRIVEIDLE" Or gsState = "CHARGEIDLE" Then
                If Not My.Computer.FileSystem.DirectoryExists(gsHDDforDownload & "EMS Files\" & gsCarNum) Then
                    My.Computer.FileSystem.CreateDirectory(gsHDDforDownload & "EMS Files\" & gsCarNum)
                End If
                gsDownload_Monitor_File = gsHDDforDownload & "EMS Files\" & gsCarNum & "\" & gsCarNum & " " & Format(Date.Now, "ddMMyy HH-mm-ss ") & gsParam(2) & " Id.txt"

                rs.Fields("FileName_Idle").Value = gsDownload_Monitor_File
                rs.Fields("Cycle_Idle").Value = gsParam(2)
                rs.Fields("Time_Idle").Value = gsTime
                ' Update saves the added row together with the shared columns set just above.
                rs.Update()

            ElseIf gsState = "CHARGE" Then
                If Not My.Computer.FileSystem.DirectoryExists(gsHDDforDownload & "EMS Files\" & gsCarNum) Then
                    My.Computer.FileSystem.CreateDirectory(gsHDDforDownload & "EMS Files\" & gsCarNum)
                End If
                gsDownload_Monitor_File = gsHDDforDownload & "EMS Files\" & gsCarNum & "\" & gsCarNum & " " & Format(Date.Now, "ddMMyy HH-mm-ss ") & gsParam(2) & " Ch.txt"

                rs.Fields("FileName_Charge").Value = gsDownload_Monitor_File
                rs.Fields("Cycle_Charge").Value = gsParam(2)
                rs.Update()

            ElseIf gsState = "EQUALIZE" Then
                If Not My.Computer.FileSystem.DirectoryExists(gsHDDforDownload & "EMS Files\" & gsCarNum) Then
                    My.Computer.FileSystem.CreateDirectory(gsHDDforDownload & "EMS Files\" & gsCarNum)
                End If
                gsDownload_Monitor_File = gsHDDforDownload & "EMS Files\" & gsCarNum & "\" & gsCarNum & " " & Format(Date.Now, "ddMMyy HH-mm-ss ") & gsParam(2) & " Eq.txt"

                rs.Fields("FileName_Equalize").Value = gsDownload_Monitor_File
                rs.Fields("Cycle_Equalize").Value = gsParam(2)
                rs.Update()

            ElseIf gsState = "DRIVE" Then
                If Not My.Computer.FileSystem.DirectoryExists(gsHDDforDownload & "EMS Files\" & gsCarNum) Then
                    My.Computer.FileSystem.CreateDirectory(gsHDDforDownload & "EMS Files\" & gsCarNum)
                End If
                gsDownload_Monitor_File = gsHDDforDownload & "EMS Files\" & gsCarNum & "\" & gsCarNum & " " & Format(Date.Now, "ddMMyy HH-mm-ss ") & gsParam(2) & " Dr.txt"

                rs.Fields("FileName_Drive").Value = gsDownload_Monitor_File
                rs.Fields("Cycle_Drive").Value = gsParam(2)
                rs.Update()

            End If

            ' A single open step serves every state in this branch, because
            ' gsDownload_Monitor_File was set in whichever state block ran.
            If Not My.Computer.FileSystem.FileExists(gsDownload_Monitor_File) Then
                gswMonitor = New StreamWriter(gsDownload_Monitor_File, False)
                gswMonitor.WriteLine(Monitor_Download_Header())
            Else
                gswMonitor = New StreamWriter(gsDownload_Monitor_File, True)
            End If

        End If

        ' Only the database objects are closed. gswMonitor stays open for the caller and is closed
        ' at the start of the next call.
        rs.Close()
        loDB.Close()

    End Sub


End Class
