' Manages IIS websites on the local machine through the ADSI metabase (DirectoryServices) and WMI
' (System.Management). The outer class keeps one shared list of WebsiteItem records. That list is
' filled from the W3SVC children on the first read of getWebsites and extended by createWebsite,
' which clones an existing site under a free numeric ID and repoints its root virtual directory.
' Each WebsiteItem uses its metabase path, ID and home folder to build its URL from
' ServerBindings, rewrite its port, start or stop the site through WMI, and copy its folder to a
' secured sibling. Several methods report failures with message boxes instead of rethrowing.
Imports System.DirectoryServices
Imports System.IO
Imports System.Management

Public Class IISSetup

    ''' <summary>
    ''' One IIS site. ADSIPath is used for metabase reads and writes, while ID is used to find the
    ''' same site in WMI.
    ''' </summary>
    Public Class WebsiteItem
        Public localPath As String
        Public Name As String
        ''' <summary>
        ''' Metabase key of the site under W3SVC; start and stopWebsite match it as 'W3SVC/' plus
        ''' this value.
        ''' </summary>
        Public ID As String
        Public ADSIPath As String

        ''' <summary>
        ''' When set to anything but Nothing, this replaces the folder that securedPath would
        ''' otherwise derive.
        ''' </summary>
        Private _securedPath As String

        ''' <summary>
        ''' Builds an http URL from the site's ServerBindings. Each binding is read as
        ''' host:port:header, and the URL uses the host header or else "localhost".
        ''' </summary>
        Public ReadOnly Property url() As String
            Get
                Dim tcpPort, tcpHost, hostHeader As String
                Dim siteUrl As String = "http://"
                Using objRoot As DirectoryEntry = New DirectoryEntry(Me.ADSIPath)
                    Dim serverBindings As PropertyValueCollection = objRoot.Properties("ServerBindings")
                    ' A site with several bindings stores them as an array of strings.
                    If TypeOf serverBindings.Value Is Array Then
                        hostHeader = String.Empty
                        tcpHost = String.Empty
                        tcpPort = String.Empty
                        Dim list() As Object = serverBindings.Value
                        For i As Integer = 0 To UBound(list)
                            Dim strs() As String = list(i).Split(":")
                            tcpHost = strs(0)
                            tcpPort = strs(1)
                            hostHeader = strs(2)
                            ' The first binding with a host header wins. If none has one, the port
                            ' comes from the last binding and the host becomes "localhost".
                            If (hostHeader <> String.Empty) Then
                                Exit For
                            End If
                        Next
                        If (hostHeader = String.Empty) Then
                            hostHeader = "localhost"
                        End If

                        siteUrl += hostHeader + ":" + tcpPort
                    ElseIf TypeOf serverBindings.Value Is String Then
                        ' With one binding the value is a single string, and only this branch
                        ' appends a trailing "/".
                        Dim strs() As String = serverBindings.Value.Split(":")
                        tcpHost = strs(0)
                        tcpPort = strs(1)
                        hostHeader = strs(2)
                        If (hostHeader = String.Empty) Then
                            hostHeader = "localhost"
                        End If
                        siteUrl += hostHeader + ":" + tcpPort + "/"
                    End If
                End Using
                Return siteUrl
            End Get
        End Property

        Sub start()
            ' Connects to the local WMI IIS namespace with impersonation and calls start on every
            ' IIsWebServer whose Name matches this site.
            Try
                Dim op As New ConnectionOptions()
                op.Impersonation = ImpersonationLevel.Impersonate
                Dim scope As New System.Management.ManagementScope("\\" & "." & "\root\microsoftiisv2", op)
                scope.Connect()

                Dim query As New System.Management.SelectQuery("Select * From IIsWebServer Where Name = 'W3SVC/" & Me.ID & "'")
                Dim search As New System.Management.ManagementObjectSearcher(scope, query)

                Dim info As System.Management.ManagementObject
                For Each info In search.Get()
                    info.InvokeMethod("start", New Object() {})
                Next
            Catch ex As Exception
                ' A failure leads to one identical second attempt before the user is asked.
                Try
                    Dim op As New ConnectionOptions()
                    op.Impersonation = ImpersonationLevel.Impersonate
                    Dim scope As New System.Management.ManagementScope("\\" & "." & "\root\microsoftiisv2", op)
                    scope.Connect()

                    Dim query As New System.Management.SelectQuery("Select * From IIsWebServer Where Name = 'W3SVC/" & Me.ID & "'")
                    Dim search As New System.Management.ManagementObjectSearcher(scope, query)

                    Dim info As System.Management.ManagementObject
                    For Each info In search.Get()
                        info.InvokeMethod("start", New Object() {})
                    Next
                Catch ex2 As Exception
                    ' Both OK and Cancel just return, so the caller goes on as if the site had
                    ' started.
                    Dim result As MsgBoxResult = MsgBox("Could not start website!" & vbCrLf & "Please start " & Me.Name & " manually instead and THEN press OK", MsgBoxStyle.OkCancel, Nothing)
                    If result = MsgBoxResult.Ok Then
                    End If
                End Try
            End Try
        End Sub
        ''' <summary>
        ''' Works the same way as start, but calls stop, including the single retry and the message
        ''' box.
        ''' </summary>
        Sub stopWebsite()
            Try
                Dim op As New ConnectionOptions()
                op.Impersonation = ImpersonationLevel.Impersonate
                Dim scope As New System.Management.ManagementScope("\\" & "." & "\root\microsoftiisv2", op)
                scope.Connect()

                Dim query As New System.Management.SelectQuery("Select * From IIsWebServer Where Name = 'W3SVC/" & Me.ID & "'")
                Dim search As New System.Management.ManagementObjectSearcher(scope, query)

                Dim info As System.Management.ManagementObject
                For Each info In search.Get()
                    info.InvokeMethod("stop", New Object() {})
                Next
            Catch ex As Exception
                Try
                    Dim op As New ConnectionOptions()
                    op.Impersonation = ImpersonationLevel.Impersonate
                    Dim scope As New System.Management.ManagementScope("\\" & "." & "\root\microsoftiisv2", op)
                    scope.Connect()

                    Dim query As New System.Management.SelectQuery("Select * From IIsWebServer Where Name = 'W3SVC/" & Me.ID & "'")
                    Dim search As New System.Management.ManagementObjectSearcher(scope, query)

                    Dim info As System.Management.ManagementObject
                    For Each info In search.Get()
                        info.InvokeMethod("stop", New Object() {})
                    Next
                Catch ex2 As Exception
                    Dim result As MsgBoxResult = MsgBox("Could not stop website!" & vbCrLf & "Please stop " & Me.Name & " manually instead and THEN press OK", MsgBoxStyle.OkCancel, Nothing)
                    If result = MsgBoxResult.Ok Then
                    End If
                End Try
            End Try
        End Sub


        Public Property securedPath() As String
            Set(ByVal val As String)
                _securedPath = val
            End Set
            Get
                ' A folder that was set explicitly takes priority over the derived one.
                If (_securedPath IsNot Nothing) Then
                    Return _securedPath
                End If
                Dim di As DirectoryInfo
                Dim sp As String = Path.GetFileName(Me.localPath)
                Dim fullPath As String = String.Empty
                di = Directory.GetParent(Me.localPath)
                ' For example, localPath "C:\inetpub\site" gives parent "C:\inetpub" and the
                ' result "C:\inetpub\secured_site".
                fullPath = di.FullName + "\secured_" + (sp)
                Return fullPath
            End Get
        End Property


        ''' <summary>
        ''' Copies into securedPath: the folder chosen on the secured-path page, else the derived
        ''' "secured_" sibling. It returns an empty string when localPath does not exist. Cancelling
        ''' a dialog raises an exception.
        ''' </summary>
        Public Function copyWebsite() As String
            Dim targetPath As String = String.Empty
            If (Directory.Exists(Me.localPath)) Then
                targetPath = Me.securedPath
                ' AllDialogs shows the shell progress and conflict dialogs, and a cancel in them
                ' throws to the caller.
                My.Computer.FileSystem.CopyDirectory(Me.localPath, targetPath, Microsoft.VisualBasic.FileIO.UIOption.AllDialogs, Microsoft.VisualBasic.FileIO.UICancelOption.ThrowException)
            End If
            Return targetPath
        End Function

        ''' <summary>
        ''' Rewrites the port of every binding while keeping its host and header, then commits to
        ''' the metabase.
        ''' </summary>
        Public Function setPort(ByVal portNr As String) As Boolean
            Using objRoot As DirectoryEntry = New DirectoryEntry(Me.ADSIPath)

                Dim serverBindings As PropertyValueCollection = objRoot.Properties("ServerBindings")
                Dim tcpPort, tcpHost, hostHeader As String
                If TypeOf serverBindings.Value Is Array Then
                    Dim list() As Object = serverBindings.Value
                    For i As Integer = 0 To UBound(list)
                        Dim strs() As String = list(i).Split(":")
                        tcpHost = strs(0)
                        tcpPort = strs(1)
                        hostHeader = strs(2)
                        tcpPort = portNr
                        list(i) = tcpHost + ":" + tcpPort + ":" + hostHeader
                    Next
                    objRoot.Properties("ServerBindings").Value = list
                ElseIf TypeOf serverBindings.Value Is String Then
                    Dim strs() As String = serverBindings.Value.Split(":")
                    tcpHost = strs(0)
                    tcpPort = strs(1)
                    hostHeader = strs(2)
                    tcpPort = portNr
                    objRoot.Properties("ServerBindings").Value = tcpHost + ":" + tcpPort + ":" + hostHeader
                Else
                    ' When neither form is found, a message is shown and CommitChanges still runs
                    ' with nothing altered.
                    MsgBox("is else")
                End If
                objRoot.CommitChanges()
            End Using
            ' The result is True whenever no exception escapes, so it does not report whether a
            ' binding changed.
            Return True
        End Function
    End Class
    ''' <summary>
    ''' Shared across all IISSetup instances, so every instance sees the same cached sites.
    ''' </summary>
    Private Shared _websites As List(Of WebsiteItem) = New List(Of WebsiteItem)
    Public ReadOnly Property getWebsites() As List(Of WebsiteItem)
        Get
            ' The metabase is read only while the list is empty. After any createWebsite call, the
            ' list is no longer empty and the existing sites are never loaded.
            If (_websites.Count = 0) Then
                reloadWebsites()
            End If
            Return _websites
        End Get
    End Property

    ''' <summary>
    ''' Copies the clone site's metabase entry to a new key under W3SVC, then sets the new name and
    ''' the home directory on its root virtual directory.
    ''' </summary>
    Public Shared Function createWebsite(ByVal name As String, ByVal path As String, ByVal siteId As String, ByRef clone As WebsiteItem) As WebsiteItem
        Dim IISRootPath As String = "IIS://localhost/W3SVC"
        Dim objRoot As DirectoryEntry = New DirectoryEntry(IISRootPath)

        Dim homeDirectory As String = path
        Dim serverComment As String = name
        Try
            'check if the siteidentifier is free (loop until we find a free one)
            Do While DirectoryEntry.Exists(IISRootPath + "/" + siteId)
                ' For example, with sites 5 and 6 present, siteId "5" becomes "7". A non-numeric
                ' ID makes Integer.Parse throw, which the general handler reports.
                siteId = (Integer.Parse(siteId) + 1).ToString
            Loop

            Dim objSite As DirectoryEntry = New DirectoryEntry(IISRootPath)
            Dim schemaClassName As String = objSite.SchemaClassName.ToString
            ' The copy runs only when the W3SVC root's schema class ends in "service".
            If schemaClassName.ToLower.EndsWith("service") Then
                Dim objCopy As DirectoryEntry = New DirectoryEntry(clone.ADSIPath)
                ' CopyTo brings along all of the clone's properties, including its ServerBindings,
                ' so the new site starts with the same bindings as the clone.
                Dim objChild As DirectoryEntry = objCopy.CopyTo(objRoot, siteId)
                objChild.CommitChanges()

                ' The name is written only after the first commit, once the copied entry exists.
                objChild.Properties("ServerComment")(0) = serverComment
                objChild.CommitChanges()

                Dim rootVDir As DirectoryEntry = Nothing
                ' If more than one child is a virtual directory, the last one found is used.
                For Each child As DirectoryEntry In objChild.Children
                    If child.SchemaClassName.ToUpper = "IISWEBVIRTUALDIR" Then
                        rootVDir = child
                    End If
                Next

                If (rootVDir IsNot Nothing) Then
                    rootVDir.CommitChanges()
                    ' Points the copied root at the new folder and turns on script access.
                    rootVDir.Properties("Path")(0) = homeDirectory
                    rootVDir.Properties("AccessScript")(0) = True

                    rootVDir.CommitChanges()
                End If


            End If
        Catch ex As System.Runtime.InteropServices.COMException
            ' COM failures from the metabase are shown in full, and the method returns Nothing.
            MsgBox("Failed in CreateSite with the following COM exception: " & vbCrLf & vbCrLf & ex.ToString)
            Return Nothing
        Catch ex As Exception
            MsgBox("Failed in CreateSite with the following exception: " & vbCrLf & vbCrLf & ex.ToString)
            Return Nothing
        End Try
        ' A failed creation returns Nothing after the message. A WebsiteItem is still built and
        ' added when creation was skipped, so the returned ID may not exist in the metabase.
        Dim newSite As WebsiteItem = New WebsiteItem()
        newSite.ID = siteId
        ' The path is built from the possibly incremented siteId, not from the value that was
        ' passed in.
        newSite.ADSIPath = "IIS://localhost/W3SVC/" + siteId
        newSite.localPath = path
        newSite.Name = name
        ' Adding to the shared cache makes the new site visible through getWebsites right away.
        _websites.Add(newSite)
        Return newSite
    End Function

    ''' <summary>
    ''' Adds every IIsWebServer under W3SVC that has a ROOT child to the shared list. It does not
    ''' clear the list first.
    ''' </summary>
    Private Sub reloadWebsites()
        Dim root As DirectoryEntry = New DirectoryEntry("IIS://localhost/W3SVC")
        For Each item As DirectoryEntry In root.Children
            Try
                If item.SchemaClassName = "IIsWebServer" Then
                    Dim subchildren As DirectoryEntries = item.Children
                    For Each subitem As DirectoryEntry In subchildren
                        ' The name comparison ignores case, and only the first ROOT child is
                        ' taken.
                        If subitem.Name.ToUpper = "ROOT" Then
                            Dim newws As WebsiteItem = New WebsiteItem()
                            newws.ID = item.Name
                            newws.ADSIPath = item.Path
                            newws.localPath = subitem.Properties("path").Value
                            ' A site without ServerComment throws here, and the handler below
                            ' reports it.
                            newws.Name = item.Properties("ServerComment")(0)
                            _websites.Add(newws)

                            Exit For
                        End If
                    Next
                End If
            Catch ex As Exception
                ' An error affects only this site. It is shown, and the loop moves on to the next
                ' entry.
                MsgBox(ex.ToString)
            End Try
        Next

    End Sub

End Class
