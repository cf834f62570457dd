Imports System.IO
Imports System.Xml

Partial Public Class mainFrm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the Save job on its own thread. start returns at once; saveXml reaches the UI thread
    ''' through Invoke, so it waits until btn_save_Click has hooked the status dialog up.
    ''' </summary>
    Public Class workerClass
        Public Enum resultStatus
            Success
            noActionRequired
            Fail
        End Enum

        ''' <summary>
        ''' Raised on the UI thread, once for each FILE node and in their order, as dlg_status
        ''' expects.
        ''' </summary>
        Public Event fileStatus(ByVal filename As String, ByVal msg As String, ByVal status As resultStatus)
        ''' <summary>
        ''' Raised on the UI thread too, once the save is done.
        ''' </summary>
        Public Event Work_Complete()

        Private _form As mainFrm

        Public Sub start(ByVal form As mainFrm)
            _form = form
            Dim workThread As New Threading.Thread(AddressOf doWork)
            workThread.Start()
        End Sub

        Private Sub doWork()
            Try
                Dim rootPath As String = _form._currRootPath
                Dim fileXml As XmlDocument = _form._currFileXml
                _form.saveXml()

                If Not _form._dontUseSSI Then
                    _form.genereateIncFileText()
                End If
                ' Without global.asa the settings go into SecureRequest.inc, in a script block of
                ' their own after the include block.
                If _form._useGlobalAsa Then
                    _form.injectCodeIntoGlobalAsa(rootPath & "\global.asa")
                ElseIf InStr(File.ReadAllText(rootPath & "\SecureRequest.inc"), "'<!--SECURE REQUEST SETTINGS START -->") > 0 Then
                    _form.injectCodeIntoGlobalAsa(rootPath & "\SecureRequest.inc")
                Else
                    File.AppendAllText(rootPath & "\SecureRequest.inc", "<%" & vbCrLf & _form.genereateAspCode() & vbCrLf & "%>" & vbCrLf)
                End If

                Dim tag As String = secureIncludeLine & vbCrLf
                If _form._dontUseSSI Then
                    tag = _form.genereateIncFileText(False)
                End If
                Dim checkedFiles As List(Of String) = getCheckedFiles()
                For Each fileNode As XmlElement In fileXml.SelectNodes("//FILE")
                    Dim filePath As String = fileNode.Attributes("path").Value
                    Try
                        If Not checkedFiles.Contains(filePath) Then
                            report(filePath, "Not selected", resultStatus.noActionRequired)
                        ElseIf _form.findOwnProtection(fileNode, rootPath).Count > 0 Then
                            report(filePath, "Already secured", resultStatus.noActionRequired)
                        Else
                            ' The protection goes first, after a leading <%@ ... %> directive and its
                            ' line break if the page has one. The page is read in the encoding that
                            ' insertTag writes.
                            Dim currFile As String = File.ReadAllText(filePath, System.Text.Encoding.Default)
                            Dim startIndex As Integer = 0
                            If currFile.StartsWith("<%@") Then
                                startIndex = currFile.IndexOf("%>") + 2
                                If currFile.Substring(startIndex).StartsWith(vbCrLf) Then startIndex += 2
                            End If
                            _form.insertTag(currFile, tag, startIndex, filePath)
                            report(filePath, "Secured", resultStatus.Success)
                        End If
                    Catch ex As Exception
                        report(filePath, ex.Message, resultStatus.Fail)
                    End Try
                Next

                _form.findAspFilesAndHeaders(rootPath)
            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try
            complete()
        End Sub

        Private Sub complete()
            If _form.InvokeRequired Then
                _form.Invoke(New MethodInvoker(AddressOf complete))
            Else
                RaiseEvent Work_Complete()
            End If
        End Sub

        Private Delegate Function getCheckedFilesDlg() As List(Of String)
        ''' <summary>
        ''' The paths (Tags) of the checked rows of LV_aspFiles, read on the UI thread.
        ''' </summary>
        Private Function getCheckedFiles() As List(Of String)
            If _form.InvokeRequired Then
                Return _form.Invoke(New getCheckedFilesDlg(AddressOf getCheckedFiles))
            End If
            Dim checkedFiles As New List(Of String)
            For Each item As ListViewItem In _form.LV_aspFiles.CheckedItems
                checkedFiles.Add(item.Tag)
            Next
            Return checkedFiles
        End Function

        Private Delegate Sub reportDlg(ByVal filename As String, ByVal msg As String, ByVal status As resultStatus)
        Private Sub report(ByVal filename As String, ByVal msg As String, ByVal status As resultStatus)
            If _form.InvokeRequired Then
                _form.Invoke(New reportDlg(AddressOf report), filename, msg, status)
            Else
                RaiseEvent fileStatus(filename, msg, status)
            End If
        End Sub
    End Class
End Class
