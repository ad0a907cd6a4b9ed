' Turns a shell context-menu handler on or off through the registry and reports its state.
' Enabling approves the class ID under the local machine hive, points context-menu handler keys
' for all files, directories and folders at it, and sets an Apartment threading model on its
' InprocServer32 key; disabling removes those entries. The getter checks only the all-files key,
' the approval value and the threading model.
Option Explicit On 
Imports System.Runtime.InteropServices
Imports System.IO
Imports Microsoft.Win32
Friend Module Module3
    Public Class MyClsRegShellExtension
        Private Shared ClassID As String = "{C356762A-F9FE-44AF-9630-60253630CF7B}"
        Public Shared Property regShellExt() As Boolean
            Get
                Try
                    ' All three checks must pass; a missing key makes OpenSubKey return Nothing,
                    ' the following GetValue throws, and the Catch turns that into False.
                    If Registry.ClassesRoot.OpenSubKey("*\shellex\ContextMenuHandlers\WinXP Manager").GetValue("", "") _
                    = ClassID AndAlso Registry.LocalMachine.OpenSubKey _
                    ("SOFTWARE\Microsoft\Windows\CurrentVersion\Shell Extensions\Approved").GetValue(ClassID) <> "" _
                    AndAlso Registry.ClassesRoot.OpenSubKey("CLSID\" & ClassID & "\InprocServer32").GetValue("ThreadingModel", "") = _
                    "Apartment" Then
                        Return True
                    Else
                        Return False
                    End If
                Catch
                    Return False
                End Try
            End Get
            Set(ByVal Value As Boolean)
                If Value Then
                    Try
                        ' These writes run in order inside one Try, so the first failure, such as
                        ' denied write access to the local machine hive, skips every later write
                        ' and keeps those already made.
                        Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Shell Extensions\Approved", True).SetValue(ClassID, "WinXP Manager")
                        Application.DoEvents()
                        Registry.ClassesRoot.CreateSubKey("*\shellex\ContextMenuHandlers\WinXP Manager").SetValue("", ClassID)
                        Application.DoEvents()
                        Registry.ClassesRoot.CreateSubKey("Directory\shellex\ContextMenuHandlers\WinXP Manager").SetValue("", ClassID)
                        Application.DoEvents()
                        Registry.ClassesRoot.CreateSubKey("Folder\shellex\ContextMenuHandlers\WinXP Manager").SetValue("", ClassID)
                        Application.DoEvents()
                        ' OpenSubKey does not create the key, so if InprocServer32 is absent the
                        ' call on Nothing throws and the threading model stays unset.
                        Registry.ClassesRoot.OpenSubKey("CLSID\" & ClassID & "\InprocServer32", True).SetValue("ThreadingModel", "Apartment")
                    Catch
                    End Try
                Else
                    ' This delete is outside any Try, so an exception here reaches the caller;
                    ' passing False only stops a missing value from throwing.
                    Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Shell Extensions\Approved", True).DeleteValue(ClassID, False)
                    Application.DoEvents()
                    Try
                        ' DeleteSubKey throws if the key is missing or has subkeys; each removal
                        ' has its own Try so the rest still run.
                        Registry.ClassesRoot.DeleteSubKey("*\shellex\ContextMenuHandlers\WinXP Manager")
                    Catch
                    End Try
                    Application.DoEvents()
                    Try
                        Registry.ClassesRoot.DeleteSubKey("Directory\shellex\ContextMenuHandlers\WinXP Manager")
                    Catch
                    End Try
                    Application.DoEvents()
                    Try
                        Registry.ClassesRoot.DeleteSubKey("Folder\shellex\ContextMenuHandlers\WinXP Manager")
                    Catch
                    End Try
                    Application.DoEvents()
                    Try
                        Registry.ClassesRoot.OpenSubKey("CLSID\" & ClassID & "\InprocServer32", True).DeleteValue("ThreadingModel", False)
                    Catch
                    End Try
                End If
            End Set
        End Property
    End Class
End Module
