' Shows a launcher form with three list views of Windows tools: general programs, management
' console snap-ins and command-line commands. The constructor first runs a registration and
' password check that can end the process before the form appears. Load enables a one-shot timer
' whose tick gives each view its own image list and adds an entry for each tool file that exists,
' with its icon and a description from getExplain. Double-clicking an entry starts the tool chosen
' by the entry's visible text, so the label strings in the timer, getExplain and the handlers must
' match exactly.
Imports Microsoft.Win32
Imports System.IO
Public Class Form1

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        Call InitRegisterPWD()
    End Sub

    ''' <summary>
    ''' Scratch state reused by every GetItem call: the last loaded icon, the two column texts
    ''' (name, description) and the item being built.
    ''' </summary>
    Dim ico As Drawing.Icon
    Dim arrItem(1) As String
    Dim ObjLVI As ListViewItem

    Private Sub InitRegisterPWD()
        Me.Text = Application.ProductName & " " & Application.ProductVersion.Remove(Application.ProductVersion.Length - 4, 4)
        Try
            Dim sTemp As String
            ' The returned string is matched against two fixed words; any other value is shown in
            ' the title as the number of days left, e.g. "12" gives "(Unregistered - 12 days
            ' left)".
            sTemp = PCL.MyClsDetermineRegister.DetermineRegistered()
            If sTemp <> "Registered" Then
                ' "Expired" reaches the End statement, which stops the whole process at once
                ' rather than just closing this form.
                If sTemp <> "Expired" Then
                    Me.Text = Me.Text & " (Unregistered - " & sTemp & " days left)"
                Else
                    End
                End If
            End If

            ' The password check runs only after the registration check has passed, and a False
            ' result also ends the process.
            If PCL.DeterminePassword.DeterminePWD() = False Then
                End
            End If
        Catch ex As Exception
            ' Any exception from either check is shown as a bare message and then the application
            ' ends, so a failing check never lets the form open.
            MessageBox.Show(ex.Message)
            End
        End Try
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' List filling is deferred to Timer1 so that Load returns first; the tick fires from the
        ' message loop after the form has been created.
        Timer1.Enabled = True
    End Sub
    ''' <summary>
    ''' Adds one entry only when the file at Path exists, so missing tools simply do not appear and
    ''' cannot be double-clicked. Path is used only for the existence check and the icon; the launch
    ''' handlers use their own names.
    ''' </summary>
    Private Sub GetItem(ByVal Path As String, ByVal Name As String, ByVal listViewName As ListView, ByVal ILName As ImageList)
        If File.Exists(Path) Then
            ico = MyClsIcon.GetDefaultIcon(Path, MyClsIcon.IconSize.LargeIcon, "")
            ' The icon is appended to the image list and the item's ImageIndex points at it, e.g.
            ' after two earlier entries the new icon is at index 2, so icons and items stay paired
            ' as long as nothing else adds to this image list.
            ILName.Images.Add(ico)
            arrItem(0) = Name
            ' Second column text; getExplain returns an unassigned string for names it has no case
            ' for, such as every console and command entry.
            arrItem(1) = getExplain(Name)
            ObjLVI = New ListViewItem(arrItem)
            ObjLVI.ImageIndex = ILName.Images.Count - 1
            listViewName.Items.Add(ObjLVI)
        End If
        ' Lets the form repaint and handle input between entries while the timer tick adds many
        ' items in one pass.
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Wait cursor is shown while the process starts; any failure to start, whatever its cause, is
    ''' reported only as "Not found!", and the cursor is restored in both cases.
    ''' </summary>
    Private Sub ProcessStart(ByVal FileName As String)
        Me.Cursor = Cursors.WaitCursor
        Try
            ' Bare names such as "calc.exe" or "certmgr.msc" are passed to the shell, which finds
            ' the program or file association itself rather than using the path GetItem checked.
            System.Diagnostics.Process.Start(FileName)
        Catch
            MessageBox.Show("Not found!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Chooses the program by the selected item's text, which must equal the Name given to GetItem
    ''' in Timer1_Tick; an entry whose text has no Case here does nothing.
    ''' </summary>
    Private Sub livGeneral_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles livGeneral.DoubleClick
        Select Case livGeneral.SelectedItems(0).Text
            Case "Registry Editor"
                ProcessStart("regedit.exe")
            Case "DirectX Diagnostic Tool"
                ProcessStart("dxdiag.exe")
            Case "System Configuration Utility"
                ProcessStart("msconfig.exe")
            Case "System Configuration Editor"
                ProcessStart("sysedit.exe")
            Case "System Restore"
                ' Started by full path under the system folder, matching the path checked in
                ' Timer1_Tick.
                ProcessStart(System.Environment.SystemDirectory & "\Restore\" & "rstrui.exe")
            Case "Clean up Drive"
                ProcessStart("cleanmgr.exe")
            Case "Create Shared Folder"
                ProcessStart("shrpubw.exe")
            Case "Calculator"
                ProcessStart("calc.exe")
            Case "ClipBook Viewer"
                ProcessStart("clipbrd.exe")
            Case "Microsoft Narrator"
                ProcessStart("narrator.exe")
            Case "File Signature Verification"
                ProcessStart("sigverif.exe")
            Case "Windows Script Host Settings"
                ProcessStart("wscript.exe")
            Case "Securing Account Database"
                ProcessStart("syskey.exe")
            Case "IME User Define"
                ProcessStart(System.Environment.SystemDirectory & "\ime\tintlgnt\" & "TINTLPHR.EXE")
            Case "Windows XP Tour"
                ProcessStart("tourstart.exe")
            Case "Create self-extracting package"
                ProcessStart("iexpress.exe")
            Case "Character Map"
                ProcessStart("charmap.exe")
            Case "Chat"
                ProcessStart("winchat.exe")
            Case "NetMeeting"
                ProcessStart("conf.exe")
            Case "Automatic Updates"
                ProcessStart("wupdmgr.exe")
        End Select
    End Sub
    ''' <summary>
    ''' Same text-based dispatch as the general list; snap-in files are opened through their shell
    ''' association.
    ''' </summary>
    Private Sub livMCC_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles livMCC.DoubleClick
        Select Case livMCC.SelectedItems(0).Text
            Case "Certificates"
                ProcessStart("certmgr.msc")
            Case "Indexing Service"
                ProcessStart("ciadv.msc")
            Case "Computer Management"
                ProcessStart("compmgmt.msc")
            Case "Device Manager"
                ProcessStart("devmgmt.msc")
            Case "Disk Defragmenter"
                ProcessStart("dfrg.msc")
            Case "Disk Management"
                ProcessStart("diskmgmt.msc")
            Case "Event Viewer"
                ProcessStart("eventvwr.msc")
            Case "Shared Folders"
                ProcessStart("fsmgmt.msc")
            Case "Group Policy"
                ProcessStart("gpedit.msc")
            Case "Local Users and Groups"
                ProcessStart("lusrmgr.msc")
            Case "Removable Storage"
                ProcessStart("ntmsmgr.msc")
            Case "Removable Storage Operator Requests"
                ProcessStart("ntmsoprq.msc")
            Case "Performance"
                ProcessStart("perfmon.msc")
            Case "Resultant Set of Policy"
                ProcessStart("rsop.msc")
            Case "Local Security Settings"
                ProcessStart("secpol.msc")
            Case "Services"
                ProcessStart("services.msc")
            Case "Windows Management Infrastructure(WMI)"
                ProcessStart("wmimgmt.msc")
            Case "Component Services"
                ' The one snap-in outside the system folder root, so it is started by full path.
                ProcessStart(System.Environment.SystemDirectory & "\Com\" & "comexp.msc")
        End Select
    End Sub
    ''' <summary>
    ''' Overload that passes an argument string; errors and cursor handling are the same as the
    ''' single-argument version.
    ''' </summary>
    Private Sub ProcessStart(ByVal FileName As String, ByVal Arg As String)
        Me.Cursor = Cursors.WaitCursor
        Try
            System.Diagnostics.Process.Start(FileName, Arg)
        Catch
            MessageBox.Show("Not found!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Each command is run inside cmd.exe with /k, which keeps the console window open after the
    ''' command ends so its output can be read.
    ''' </summary>
    Private Sub LivCmd_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles livCMD.DoubleClick
        Select Case livCMD.SelectedItems(0).Text
            Case "SystemInfo"
                ProcessStart("cmd.exe", "/k systeminfo.exe")
            Case "Chkdsk"
                ProcessStart("cmd.exe", "/k chkdsk.exe")
            Case "Windows File Protection"
                ' Only this command asks for confirmation; answering No leaves without starting
                ' anything.
                Dim MBR As DialogResult = MessageBox.Show("If deleted much system files, recommend to not run this command! Are you sure to run it?", "Warnning", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
                If DialogResult.Yes = MBR Then
                    ProcessStart("cmd.exe", "/k sfc.exe/scannow")
                Else
                    Exit Sub
                End If
            Case "Diskpart"
                ProcessStart("cmd.exe", "/k diskpart.exe")
            Case "Net"
                ProcessStart("cmd.exe", "/k net.exe")
            Case "At"
                ProcessStart("cmd.exe", "/k at.exe/?")
            Case "w32tm"
                ProcessStart("cmd.exe", "/k w32tm.exe")
            Case "Makecab"
                ProcessStart("cmd.exe", "/k makecab.exe")
            Case "cacls"
                ProcessStart("cmd.exe", "/k cacls.exe")
            Case "File Compare"
                ProcessStart("cmd.exe", "/k fc.exe/?")
            Case "FAT To NTFS(Without data loss)"
                ProcessStart("cmd.exe", "/k convert.exe/?")
            Case "Ping"
                ProcessStart("cmd.exe", "/k ping.exe")
            Case "Route"
                ProcessStart("cmd.exe", "/k route.exe")
            Case "nslookup"
                ProcessStart("cmd.exe", "/k nslookup.exe")
            Case "Finger"
                ProcessStart("cmd.exe", "/k finger.exe")
        End Select
    End Sub

    ''' <summary>
    ''' Disabling the timer first makes this a one-time fill, even though the timer stays on the
    ''' form.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        Dim SysPath As String = Environment.SystemDirectory
        ' All three image lists use 32x32, 32-bit icons and are set as LargeImageList, so icons
        ' show in large-icon view; each view has its own list so its indices start at 0.
        Dim IS32 As New Drawing.Size(32, 32)
        Dim ilGeneral As New ImageList
        ilGeneral.ColorDepth = ColorDepth.Depth32Bit
        ilGeneral.ImageSize = IS32
        livGeneral.LargeImageList = ilGeneral
        Dim ilMCC As New ImageList
        ilMCC.ColorDepth = ColorDepth.Depth32Bit
        ilMCC.ImageSize = IS32
        livMCC.LargeImageList = ilMCC
        Dim ilCmd As New ImageList
        ilCmd.ColorDepth = ColorDepth.Depth32Bit
        ilCmd.ImageSize = IS32
        livCMD.LargeImageList = ilCmd
        'general utilities
        GetItem(Directory.GetParent(Environment.GetFolderPath(Environment.SpecialFolder.System)).ToString & "\regedit.exe", "Registry Editor", livGeneral, ilGeneral)
        GetItem(SysPath & "\dxdiag.exe", "DirectX Diagnostic Tool", livGeneral, ilGeneral)
        ' Existence is checked at this helpctr path, while the double-click handler starts plain
        ' "msconfig.exe".
        GetItem(Directory.GetParent(Environment.GetFolderPath(Environment.SpecialFolder.System)).ToString & "\pchealth\helpctr\binaries\" & "msconfig.exe", "System Configuration Utility", livGeneral, ilGeneral)
        GetItem(SysPath & "\sysedit.exe", "System Configuration Editor", livGeneral, ilGeneral)
        GetItem(SysPath & "\Restore\rstrui.exe", "System Restore", livGeneral, ilGeneral)
        GetItem(SysPath & "\cleanmgr.exe", "Clean up Drive", livGeneral, ilGeneral)
        GetItem(SysPath & "\shrpubw.exe", "Create Shared Folder", livGeneral, ilGeneral)
        GetItem(SysPath & "\calc.exe", "Calculator", livGeneral, ilGeneral)
        GetItem(SysPath & "\narrator.exe", "Microsoft Narrator", livGeneral, ilGeneral)
        GetItem(SysPath & "\sigverif.exe", "File Signature Verification", livGeneral, ilGeneral)
        GetItem(SysPath & "\wscript.exe", "Windows Script Host Settings", livGeneral, ilGeneral)
        GetItem(SysPath & "\syskey.exe", "Securing Account Database", livGeneral, ilGeneral)
        GetItem(SysPath & "\ime\tintlgnt\TINTLPHR.EXE", "IME User Define", livGeneral, ilGeneral)
        GetItem(SysPath & "\tourstart.exe", "Windows XP Tour", livGeneral, ilGeneral)
        GetItem(SysPath & "\iexpress.exe", "Create self-extracting package", livGeneral, ilGeneral)
        GetItem(SysPath & "\charmap.exe", "Character Map", livGeneral, ilGeneral)
        GetItem(SysPath & "\winchat.exe", "Chat", livGeneral, ilGeneral)
        ' The parent of Common Files is the Program Files folder, e.g. C:\Program Files\Common
        ' Files gives C:\Program Files\NetMeeting\conf.exe.
        GetItem(Directory.GetParent(Environment.GetFolderPath(Environment.SpecialFolder.CommonProgramFiles)).ToString & "\NetMeeting\" & "conf.exe", "NetMeeting", livGeneral, ilGeneral)
        GetItem(SysPath & "\wupdmgr.exe", "Automatic Updates", livGeneral, ilGeneral)
        ' Added after the other general entries, so it appears last; order does not matter for
        ' launching because dispatch is by text.
        GetItem(SysPath & "\clipbrd.exe", "ClipBook Viewer", livGeneral, ilGeneral)
        'MCC console
        GetItem(SysPath & "\certmgr.msc", "Certificates", livMCC, ilMCC)
        GetItem(SysPath & "\ciadv.msc", "Indexing Service", livMCC, ilMCC)
        GetItem(SysPath & "\compmgmt.msc", "Computer Management", livMCC, ilMCC)
        GetItem(SysPath & "\devmgmt.msc", "Device Manager", livMCC, ilMCC)
        GetItem(SysPath & "\dfrg.msc", "Disk Defragmenter", livMCC, ilMCC)
        GetItem(SysPath & "\diskmgmt.msc", "Disk Management", livMCC, ilMCC)
        GetItem(SysPath & "\eventvwr.msc", "Event Viewer", livMCC, ilMCC)
        GetItem(SysPath & "\fsmgmt.msc", "Shared Folders", livMCC, ilMCC)
        GetItem(SysPath & "\gpedit.msc", "Group Policy", livMCC, ilMCC)
        GetItem(SysPath & "\lusrmgr.msc", "Local Users and Groups", livMCC, ilMCC)
        GetItem(SysPath & "\ntmsmgr.msc", "Removable Storage", livMCC, ilMCC)
        GetItem(SysPath & "\ntmsoprq.msc", "Removable Storage Operator Requests", livMCC, ilMCC)
        GetItem(SysPath & "\perfmon.msc", "Performance", livMCC, ilMCC)
        GetItem(SysPath & "\rsop.msc", "Resultant Set of Policy", livMCC, ilMCC)
        GetItem(SysPath & "\secpol.msc", "Local Security Settings", livMCC, ilMCC)
        GetItem(SysPath & "\services.msc", "Services", livMCC, ilMCC)
        GetItem(SysPath & "\wmimgmt.msc", "Windows Management Infrastructure(WMI)", livMCC, ilMCC)
        GetItem(SysPath & "\Com\" & "comexp.msc", "Component Services", livMCC, ilMCC)
        'Commands
        GetItem(SysPath & "\systeminfo.exe", "SystemInfo", livCMD, ilCmd)
        GetItem(SysPath & "\chkdsk.exe", "Chkdsk", livCMD, ilCmd)
        GetItem(SysPath & "\sfc.exe", "Windows File Protection", livCMD, ilCmd)
        GetItem(SysPath & "\diskpart.exe", "Diskpart", livCMD, ilCmd)
        GetItem(SysPath & "\net.exe", "Net", livCMD, ilCmd)
        GetItem(SysPath & "\at.exe", "At", livCMD, ilCmd)
        GetItem(SysPath & "\w32tm.exe", "w32tm", livCMD, ilCmd)
        GetItem(SysPath & "\makecab.exe", "Makecab", livCMD, ilCmd)
        GetItem(SysPath & "\cacls.exe", "cacls", livCMD, ilCmd)
        GetItem(SysPath & "\fc.exe", "File Compare", livCMD, ilCmd)
        GetItem(SysPath & "\convert.exe", "FAT To NTFS(Without data loss)", livCMD, ilCmd)
        GetItem(SysPath & "\ping.exe", "Ping", livCMD, ilCmd)
        GetItem(SysPath & "\route.exe", "Route", livCMD, ilCmd)
        GetItem(SysPath & "\nslookup.exe", "nslookup", livCMD, ilCmd)
        GetItem(SysPath & "\Finger.exe", "Finger", livCMD, ilCmd)
    End Sub
    ''' <summary>
    ''' Maps an entry name to the description shown in the second column and in the hover tooltip;
    ''' the names must match those in Timer1_Tick exactly.
    ''' </summary>
    Private Function getExplain(ByVal Name As String) As String
        Dim X As String
        Select Case Name
            Case "Registry Editor"
                X = "Registry Editor is an advanced tool for viewing and changing settings in your" & vbCrLf & _
           "system registry."
            Case "DirectX Diagnostic Tool"
                X = "The Microsoft DirectX Diagnostic Tool enables you to test sound and graphics" & vbCrLf & _
            "output and Microsoft DirectPlay service providers."
            Case "System Configuration Utility"
                X = "System Configuration Utility automates the routine troubleshooting steps that" & vbCrLf & _
            "Microsoft Product Support Services technicians use when diagnosing Windows" & vbCrLf & _
            "configuration issues."
            Case "System Configuration Editor"
                X = "Edits AUTOEXEC.BAT、CONFIG.SYS、WIN.INI、SYSTEM.INI"
            Case "System Restore"
                X = "You can use System Restore to undo harmful changes to your computer and restore" & vbCrLf & _
            "its settings and performance."
            Case "Clean up Drive"
                X = "Removes some files to clear space on your hard disk."
            Case "Calculator"
                X = "You can use Calculator to perform any of the standard operations for which you would normally use a handheld calculator."
            Case "ClipBook Viewer"
                X = "The Clipboard window in ClipBook Viewer shows the contents of the Clipboard. You" & vbCrLf & _
            "can paste the information from the Clipboard into any file as often as you like."
            Case "Microsoft Narrator"
                X = "Narrator is a text-to-speech program that can help people with low vision set up" & vbCrLf & _
                 "their own computers or use other people's computers."
            Case "File Signature Verification"
                X = "Using File Signature Verification, you can identify unsigned files on" & vbCrLf & _
            "your computer and view the information about them."
            Case "Windows Script Host Settings"
                X = "Set global properties for all scripts that are run with the Windows-based script host."
            Case "Securing Account Database"
                X = "This tool will allow you to configure the Accounts Database to enable additional" & vbCrLf & _
            "encryption, further protecting the database from compromise."
            Case "IME User Define"
                X = "Converts the phonetic symbols you enter into appropriate Chinese characters" & vbCrLf & _
            "according to the context and your preference."
            Case "Windows XP Tour"
                X = "Windows XP Tour."
            Case "Create self-extracting package"
                X = "Help you create a self-extracting/self-installing package."
            Case "Character Map"
                X = "You can use Character Map to view the characters that are available in a selected font."
            Case "Create Shared Folder"
                X = "Helps you share a computer folder so that it can be accessed by people on other" & vbCrLf & _
            "computers in your network."
            Case "Chat"
                X = "You can use Chat on your computer to communicate with someone on another computer."
            Case "NetMeeting"
                X = "You can have virtual meetings with anyone in the world. With NetMeeting, you can" & vbCrLf & _
            "actively participate in discussions, work in shared programs with NetMeeting" & vbCrLf & _
            "features like a whiteboard, and share data over the Internet. You can also talk" & vbCrLf & _
            "to people by using audio, video, or chat."
            Case "Automatic Updates"
                X = "Windows Update is a catalog of items such as drivers, security fixes, critical" & vbCrLf & _
            "updates, the latest Help files, and Internet products that you can download to" & vbCrLf & _
            "keep your computer up-to-date."
        End Select
        ' For a name with no matching Case, X has never been assigned and the return value is
        ' Nothing.
        Return X
    End Function

    ''' <summary>
    ''' Item the mouse was over on the previous move in livGeneral; TimTip_Tick reads it to choose
    ''' the tooltip text.
    ''' </summary>
    Dim _lastItem As ListViewItem
    ''' <summary>
    ''' Only a move onto a different item hides the tooltip and restarts TimTip, so the tip appears
    ''' after a pause on one item. Moving over empty space stops both, and the same item counts as
    ''' new after that.
    ''' </summary>
    Private Sub livGeneral_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles livGeneral.MouseMove
        Dim item As New ListViewItem
        item = livGeneral.GetItemAt(e.X, e.Y)
        If item Is Nothing Then
            ToolTip1.Active = False
            TimTip.Enabled = False
        Else
            If item IsNot _lastItem Then
                ToolTip1.Active = False
                _lastItem = item
                TimTip.Enabled = True
            End If
        End If
        ' Also stores Nothing when the pointer is over empty space, which is why returning to the
        ' same item restarts the delay.
        _lastItem = item
    End Sub

    ''' <summary>
    ''' Fires once per hover: it disables itself and then sets the tooltip for the whole livGeneral
    ''' control to the hovered item's description. _lastItem is not Nothing here, because the
    ''' mouse-move handler disables TimTip whenever no item is under the pointer.
    ''' </summary>
    Private Sub TimTip_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimTip.Tick
        TimTip.Enabled = False
        ToolTip1.Active = True
        ToolTip1.SetToolTip(livGeneral, _lastItem.SubItems(1).Text)
    End Sub
End Class
