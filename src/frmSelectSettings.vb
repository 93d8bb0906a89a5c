''' <summary>
''' Lists stored setting profiles read from XML and lets the user select, rename, re-share, copy,
''' delete, reorder and clear them, then passes the chosen profile's GUID to frmMain. Show_Again
''' rebuilds the list from XMLRead_Items and keeps only profiles shared with all users or owned by
''' the current machine and user. Selecting an entry loads it through XMLRead_Spe into the text
''' boxes and into readSettingName and readGUID, which the button handlers then act on. Writes go
''' through XMLDataCreate or XMLChange_UpDown, after which the list is rebuilt and the entry is
''' reselected by name. frmMain.TryAuthChange, frmTagSetting and frmTempSetting work on frmMain's
''' current GUID, so their handlers swap in the selected profile's GUID and restore the previous one
''' afterwards.
''' </summary>
Public Class frmSelectSettings
    Private readSettingName As String
    Private readGUID As String
    ''' <summary>
    ''' Indexed by a profile's RightFlg: 0 is the first entry, and 1 makes the profile listed for
    ''' every machine and user.
    ''' </summary>
    Dim rightArr As String() = {"自分のみ", "全ユーザ"}
    ''' <summary>
    ''' Captured once when the form is created and compared with a profile's CompName and UserName
    ''' to decide ownership.
    ''' </summary>
    Private machineName As String = Environment.MachineName
    Private userName As String = Environment.UserName

    Private Sub FrmSelectSettings_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' The edit fields stay disabled until a profile is picked in lstItems.
        SetRight()
        Me.CmbRight.Enabled = False
        Me.cmbURL.Enabled = False
        Me.txtTag1.Enabled = False
        Me.txtTag2.Enabled = False
        Me.txtTemp.Enabled = False
        Me.txtSettingName.Enabled = False

        Show_Again()
        Delbtn_Change(False)
        btnChange.Enabled = False
        readSettingName = ""
        Me.SplitContainer1.Panel2MinSize = 370

        Me.cmbURL.Items.Add("http://twitter.com/")
        Me.cmbURL.Items.Add("https://twitter.com/")
    End Sub

    ''' <summary>
    ''' Counts bytes under Shift_JIS, where ASCII characters take one byte and full-width Japanese
    ''' characters take two, so "ab" plus two kana gives 6.
    ''' </summary>
    Public Shared Function GetByteCount(ByVal target As String) As Integer
        Return System.Text.Encoding.GetEncoding("Shift_JIS").GetByteCount(target)
    End Function
    Private Sub Show_Again()
        ' Rebuilds the list from scratch, so any selection is lost and callers must reselect by
        ' name afterwards.
        lstItems.Items.Clear()
        Dim XD_ALL As String() = XMLRead_Items()

        If XD_ALL IsNot Nothing Then
            For Each settingData As String In XD_ALL
                Dim XD_Spe As XMLData_str = XMLRead_Spe(settingData)
                ' A profile is shown when it is shared with all users, or when both its machine
                ' and user name match the current session. Someone else's private profile is
                ' skipped.
                If XD_Spe.RightFlg = 1 Or (XD_Spe.CompName = machineName And XD_Spe.UserName = userName) Then
                    lstItems.Items.Add(settingData)
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Returns the zero-based position of setName among the visible profiles, using the same filter
    ''' as Show_Again, so it matches lstItems after a rebuild. For example, with visible A, B and C,
    ''' a setName of B gives i = 2 and a result of 1.
    ''' </summary>
    Private Function GetIndex(setName As String)
        Try
            Dim index As Integer = 0
            Dim i As Integer = 0
            Dim XD_ALL As String() = XMLRead_Items()
            For Each settingData As String In XD_ALL
                Dim XD_Spe As XMLData_str = XMLRead_Spe(settingData)
                If XD_Spe.RightFlg = 1 Or (XD_Spe.CompName = machineName And XD_Spe.UserName = userName) Then
                    i += 1
                    If setName = settingData Then
                        index = i
                    End If
                End If
            Next

            ' A name that is not found leaves index at 0 and returns -1. An exception returns 0.
            Return index - 1
        Catch ex As Exception
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Enables or disables the actions that need a saved, selected profile. btnNinsho is disabled
    ''' in both cases, and the right combo's text is cleared on every call.
    ''' </summary>
    Private Sub Delbtn_Change(flg As Boolean)
        Me.btnClear.Enabled = flg
        Me.btnOK.Enabled = flg
        Me.btnDelete.Enabled = flg
        Me.btnNinsho.Enabled = False
        Me.btnCopy.Enabled = flg
        Me.btnTag1.Enabled = flg
        Me.CmbRight.Text = ""
        If flg Then
            Me.btnTemp.Enabled = True
        Else
            Me.btnTemp.Enabled = flg
        End If
    End Sub
    Private Sub Txt_AllClear()
        Me.txtSettingName.Text = ""
        Me.txtTag1.Text = ""
        Me.txtTag2.Text = ""
        Me.txtTemp.Text = ""
        Me.lblNinsho.Text = ""
    End Sub
    ''' <summary>
    ''' Returns the name of the profile last loaded or saved, or an empty string after a reset.
    ''' </summary>
    Public Function GetValue()
        Return readSettingName
    End Function
    Private Sub SetRight()
        Dim count As Integer = rightArr.Length
        For i As Integer = 1 To count
            Me.CmbRight.Items.Add(rightArr(i - 1))
        Next
        Me.CmbRight.Text = rightArr(0)
    End Sub
    Private Sub BtnNewCreate_Click(sender As Object, e As System.EventArgs) Handles btnNewCreate.Click
        Try
            Dim XD_ALL As String() = XMLRead_Items()
            ' The limit of 50 counts every stored profile, including ones hidden from this user.
            If XD_ALL.Length < 50 Then
                frmMain.NewNameSetting()
                Call Show_Again()
                ' XD_ALL was read before the new profile was created, so this count of visible
                ' entries is the zero-based position just past them.
                Dim index As Integer = 0
                For Each settingData As String In XD_ALL
                    Dim XD_Spe As XMLData_str = XMLRead_Spe(settingData)
                    If XD_Spe.RightFlg = 1 Or (XD_Spe.CompName = machineName And XD_Spe.UserName = userName) Then
                        index += 1
                    End If
                Next
                lstItems.SetSelected(index, True)
            Else
                MsgBox("これ以上設定を増やすことができません！", MsgBoxStyle.Exclamation, "＠dream")
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The copy is owned by the current machine and user and gets a new GUID. Its name is the
    ''' prefixed form of the source name, or, if that is taken, the first free numbered form from 1
    ''' to 50.
    ''' </summary>
    Private Sub BtnCopy_Click(sender As Object, e As System.EventArgs) Handles btnCopy.Click
        Try
            Dim XD_ALL As String() = XMLRead_Items()
            If XD_ALL.Length < 50 Then
                Dim nameFree As Boolean = True
                ' Read before the loop so the copy carries the source's other fields, such as its
                ' tags and tokens.
                Dim XD_Spe As XMLData_str = XMLRead_Spe(readSettingName)
                For Each settingData As String In XD_ALL
                    If "コピー ～ " & readSettingName = settingData Then
                        nameFree = False
                    End If
                Next
                If nameFree Then
                    XD_Spe.SettingName = "コピー ～ " & readSettingName
                    XD_Spe.CompName = machineName
                    XD_Spe.UserName = userName


                    XD_Spe.GUID = System.Guid.NewGuid().ToString()
                    If XMLDataCreate("", XD_Spe) Then
                        MsgBox("保存しました", MsgBoxStyle.Information, "＠dream")
                        Call Txt_AllClear()
                        Call Delbtn_Change(False)
                    Else
                        MsgBox("保存できませんでした", MsgBoxStyle.Exclamation, "＠dream")
                    End If
                Else
                    ' Tries (1), (2) and so on. For example, if the plain and (1) forms already
                    ' exist, the copy is named with (2).
                    For count As Integer = 1 To 50
                        nameFree = True
                        For Each settingData As String In XD_ALL
                            If "コピー(" & count & ") ～ " & readSettingName = settingData Then
                                nameFree = False
                            End If
                        Next
                        If nameFree Then
                            XD_Spe.SettingName = "コピー(" & count & ") ～ " & readSettingName
                            XD_Spe.CompName = machineName
                            XD_Spe.UserName = userName

                            XD_Spe.GUID = System.Guid.NewGuid().ToString()
                            If XMLDataCreate("", XD_Spe) Then
                                MsgBox("保存しました", MsgBoxStyle.Information, "＠dream")
                                Call Txt_AllClear()
                                Call Delbtn_Change(False)
                                ' Forcing the counter to its upper bound ends the loop after the
                                ' first successful save.
                                count = 50
                            Else
                                MsgBox("保存できませんでした", MsgBoxStyle.Exclamation, "＠dream")
                            End If
                        End If
                    Next
                End If
                ' Whichever branch ran, the form returns to the no-selection state.
                Call Txt_AllClear()
                Call Show_Again()
                Call Delbtn_Change(False)
                btnChange.Enabled = False
                readSettingName = ""
                txtSettingName.Enabled = False
                CmbRight.Enabled = False
                cmbURL.Enabled = False
            Else
                MsgBox("これ以上設定を増やすことができません！", MsgBoxStyle.Exclamation, "＠dream")
            End If


        Catch ex As Exception

        End Try
    End Sub

    Private Sub BtnDelete_Click(sender As Object, e As System.EventArgs) Handles btnDelete.Click

        Dim msgRes As MsgBoxResult = MsgBox(readSettingName & "を削除します。よろしいですか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "＠dream")
        If msgRes = MsgBoxResult.Yes Then
            ' The GUID is looked up from the name in the text box. Passing Nothing as the data
            ' makes XMLDataCreate remove that GUID's entry.
            XMLDataCreate(XMLRead_Spe(txtSettingName.Text).GUID, Nothing)
            Call Show_Again()
            Call Delbtn_Change(False)
            Call Txt_AllClear()
            readSettingName = ""
            readGUID = ""
            Call Txt_AllClear()
            Call Show_Again()
            Call Delbtn_Change(False)
            btnChange.Enabled = False
            readSettingName = ""
            txtSettingName.Enabled = False
            CmbRight.Enabled = False
            cmbURL.Enabled = False
        End If
    End Sub

    Private Sub BtnOK_Click(sender As Object, e As System.EventArgs) Handles btnOK.Click
        ' With no profile loaded the dialog closes as Cancel, and frmMain's GUID is left
        ' unchanged.
        If Not String.IsNullOrEmpty(readSettingName) Then
            Dim XD_S As XMLData_str = XMLRead_Spe(readSettingName)
            ' Only the GUID is handed back to frmMain. GetValue exposes the name.
            frmMain.SetValue_guid(XD_S.GUID)
            XD_S = Nothing
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Else
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Swaps the selected profile with the one above it. For example, in A, B, C with C loaded, the
    ''' index is 2, B is selected, and XMLChange_UpDown(C, B) is called.
    ''' </summary>
    Private Sub BtnUp_Click(sender As Object, e As System.EventArgs) Handles btnUp.Click
        If Me.lstItems.Items.IndexOf(readSettingName) > 0 Then
            If Me.lstItems.Items.IndexOf(readSettingName) > 0 Then
                Dim newIndex As Integer = Me.lstItems.Items.IndexOf(readSettingName) - 1
                ' Kept because changing SelectedIndex below fires LstItems_SelectedIndexChanged,
                ' which overwrites readSettingName with the neighbour's name.
                Dim tempStr As String = readSettingName
                Me.lstItems.SelectedIndex = newIndex
                If XMLChange_UpDown(tempStr, CStr(Me.lstItems.SelectedItem)) = True Then
                    Call Show_Again()
                    ' The list was rebuilt, so the moved profile is reselected by its name.
                    Me.lstItems.SelectedItem = tempStr
                End If
            End If

        End If
    End Sub

    Private Sub BtnDown_Click(sender As Object, e As System.EventArgs) Handles btnDown.Click
        ' Allows moving down only when the loaded profile is in the list and is not already last.
        If Me.lstItems.Items.IndexOf(readSettingName) < Me.lstItems.Items.Count - 1 And Me.lstItems.Items.IndexOf(readSettingName) >= 0 Then
            Dim newIndex As Integer = Me.lstItems.Items.IndexOf(readSettingName) + 1
            Dim tempStr As String = readSettingName
            Me.lstItems.SelectedIndex = newIndex
            If XMLChange_UpDown(tempStr, CStr(Me.lstItems.SelectedItem)) = True Then
                Call Show_Again()
                Me.lstItems.SelectedItem = tempStr
            End If

        End If
    End Sub

    ''' <summary>
    ''' Loads the selected profile into the form, or resets the form when nothing is selected.
    ''' </summary>
    Private Sub LstItems_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles lstItems.SelectedIndexChanged
        If Not String.IsNullOrEmpty(CStr(Me.lstItems.SelectedItem)) Then
            Dim XD_Spe As XMLData_str = XMLRead_Spe(CStr(Me.lstItems.SelectedItem))
            txtSettingName.Text = XD_Spe.SettingName
            txtTag1.Text = XD_Spe.Tag1
            txtTag2.Text = XD_Spe.Tag2
            txtTemp.Text = XD_Spe.Temp
            readSettingName = XD_Spe.SettingName
            readGUID = XD_Spe.GUID
            ' RightFlg is used directly as an index into rightArr, so it must be 0 or 1.
            Me.CmbRight.Text = rightArr(XD_Spe.RightFlg)

            ' An empty stored URL is shown as the http default, the same value BtnChange_Click
            ' saves for an empty entry.
            If String.IsNullOrEmpty(XD_Spe.Url) Then
                Me.cmbURL.Text = "http://twitter.com/"
            Else
                Me.cmbURL.Text = XD_Spe.Url
            End If

            ' Both the token and the secret must be non-empty for the profile to count as set up.
            If Not String.IsNullOrEmpty(XD_Spe.AccessToken) And Not String.IsNullOrEmpty(XD_Spe.AccessTokenSecret) Then
                lblNinsho.Text = "認証設定あり"
                lblNinsho.ForeColor = System.Drawing.Color.LimeGreen
            Else
                lblNinsho.Text = "認証設定なし"
                lblNinsho.ForeColor = System.Drawing.Color.Red
            End If
            ' This must follow the text assignments above. They fire the TextChanged handlers,
            ' which disable the action buttons and may enable btnChange, and this call and the
            ' next undo that.
            Call Delbtn_Change(True)
            btnChange.Enabled = False
            txtSettingName.Enabled = True
            ' Only the owner may change the sharing setting or the URL. Anyone who can see the
            ' profile may rename it.
            If XD_Spe.CompName = machineName And XD_Spe.UserName = userName Then
                Me.CmbRight.Enabled = True
                Me.cmbURL.Enabled = True
            Else
                Me.CmbRight.Enabled = False
                Me.cmbURL.Enabled = False
            End If
            XD_Spe = Nothing
        Else
            Call Txt_AllClear()
            Call Show_Again()
            Call Delbtn_Change(False)
            btnChange.Enabled = False
            readSettingName = ""
            txtSettingName.Enabled = False
            CmbRight.Enabled = False
            cmbURL.Enabled = False
        End If

    End Sub

    Private Sub BtnNinsho_Click(sender As Object, e As System.EventArgs) Handles btnNinsho.Click
        Dim XD_S As XMLData_str = XMLRead_Spe(readSettingName)
        ' frmMain's current GUID is saved so it can be restored once TryAuthChange has run against
        ' this profile.
        Dim stockGUID As String = frmMain.GetValue_guid()
        ' The null-conditional passes Nothing when no profile is found under readSettingName.
        frmMain.SetValue_guid(XD_S?.GUID)
        If Not XD_S Is Nothing Then
            If Not String.IsNullOrEmpty(XD_S.AccessToken) And Not String.IsNullOrEmpty(XD_S.AccessTokenSecret) Then
                If MsgBox("認証設定が済んでいますが、新しく認証設定を行いますか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "＠dream") = Microsoft.VisualBasic.MsgBoxResult.Yes Then
                    frmMain.TryAuthChange()
                End If
            Else
                frmMain.TryAuthChange()
            End If
        Else
            frmMain.TryAuthChange()
        End If
        frmMain.SetValue_guid(stockGUID)
        ' Read again because TryAuthChange may have stored new tokens, and the label reflects the
        ' saved state.
        XD_S = XMLRead_Spe(readSettingName)
        If XD_S IsNot Nothing AndAlso Not String.IsNullOrEmpty(XD_S.AccessToken) And Not String.IsNullOrEmpty(XD_S.AccessTokenSecret) Then
            lblNinsho.Text = "認証設定あり"
            lblNinsho.ForeColor = System.Drawing.Color.LimeGreen

        Else
            lblNinsho.Text = "認証設定なし"
            lblNinsho.ForeColor = System.Drawing.Color.Red
        End If

    End Sub

    Private Sub BtnTag1_Click(sender As Object, e As System.EventArgs) Handles btnTag1.Click
        Dim XD_S As XMLData_str = XMLRead_Spe(readSettingName)
        Dim stockGUID As String = frmMain.GetValue_guid()
        ' frmTagSetting works on frmMain's current GUID, so this profile's GUID is swapped in for
        ' the dialog's lifetime.
        frmMain.SetValue_guid(XD_S.GUID)
        Using f As New frmTagSetting() With {.StartPosition = FormStartPosition.CenterParent}
            f.ShowDialog()
        End Using

        ' Read again after the dialog because it may have changed the stored fields.
        XD_S = XMLRead_Spe(readSettingName)
        txtSettingName.Text = XD_S.SettingName
        txtTag1.Text = XD_S.Tag1
        txtTag2.Text = XD_S.Tag2
        txtTemp.Text = XD_S.Temp
        readSettingName = XD_S.SettingName
        XD_S = Nothing

        Call Delbtn_Change(True)
        btnChange.Enabled = False

        txtSettingName.Enabled = True

        ' The previous GUID is restored only after the list has been rebuilt. The profile is then
        ' reselected through GetIndex.
        Call Show_Again()
        frmMain.SetValue_guid(stockGUID)
        Me.lstItems.SetSelected(GetIndex(readSettingName), True)
    End Sub

    Private Sub BtnTemp_Click(sender As Object, e As System.EventArgs) Handles btnTemp.Click
        Dim stockGUID As String = frmMain.GetValue_guid()
        Dim XD_S As XMLData_str = XMLRead_Spe(readSettingName)
        ' Uses the same GUID swap as BtnTag1_Click, for frmTempSetting.
        frmMain.SetValue_guid(XD_S.GUID)


        Using f As New frmTempSetting() With {.StartPosition = FormStartPosition.CenterParent}
            f.ShowDialog()
        End Using

        XD_S = XMLRead_Spe(readSettingName)
        txtSettingName.Text = XD_S.SettingName
        txtTag1.Text = XD_S.Tag1
        txtTag2.Text = XD_S.Tag2
        txtTemp.Text = XD_S.Temp
        readSettingName = XD_S.SettingName
        XD_S = Nothing

        Call Show_Again()
        frmMain.SetValue_guid(stockGUID)
        Me.lstItems.SetSelected(GetIndex(readSettingName), True)
    End Sub


    Private Sub BtnClear_Click(sender As Object, e As System.EventArgs) Handles btnClear.Click
        Dim msgRes As MsgBoxResult = MsgBox(readSettingName & "の情報をクリアします。よろしいですか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "＠dream")
        If msgRes = MsgBoxResult.Yes Then
            ' Only the tokens, tags, template and UrlFlg are cleared. The name, GUID, owner,
            ' sharing and URL are kept, and the record is saved in place under readGUID.
            Dim XD_S As XMLData_str = XMLRead_Spe(readSettingName)
            XD_S.AccessToken = Nothing
            XD_S.AccessTokenSecret = Nothing
            XD_S.Tag1 = Nothing
            XD_S.Tag2 = Nothing
            XD_S.Temp = Nothing
            XD_S.UrlFlg = Nothing

            XMLDataCreate(readGUID, XD_S)
            Me.lstItems.SetSelected(GetIndex(readSettingName), True)
        End If

    End Sub

    ''' <summary>
    ''' If the name is unchanged, only sharing and the URL are saved. If it was renamed to a free
    ''' name, the new name is saved as well. Otherwise a duplicate-name message is shown.
    ''' </summary>
    Private Sub BtnChange_Click(sender As Object, e As System.EventArgs) Handles btnChange.Click
        Dim XD_all As String() = XMLRead_Items()
        ' nameFree is False when any stored profile, visible or not, already has the typed name.
        Dim nameFree = True


        For count As Integer = 1 To XD_all.Length
            If XD_all(count - 1) = txtSettingName.Text Then
                nameFree = False
            End If
        Next

        ' This check comes before the nameFree test because an unchanged name always finds itself
        ' among the stored names, which leaves nameFree False.
        If readSettingName = txtSettingName.Text Then
            Dim XD_Spe As XMLData_str = XMLRead_Spe(readSettingName)
            ' Maps the combo text back to its index. If no entry matches, the stored RightFlg is
            ' kept.
            For count As Integer = 1 To rightArr.Length
                If rightArr(count - 1) = CmbRight.Text Then
                    XD_Spe.RightFlg = count - 1
                End If
            Next
            If String.IsNullOrEmpty(cmbURL.Text) Then
                XD_Spe.Url = "http://twitter.com/"
            Else
                XD_Spe.Url = cmbURL.Text
            End If

            ' The existing GUID is passed, so the entry is overwritten rather than added.
            If XMLDataCreate(XD_Spe.GUID, XD_Spe) = True Then
                MsgBox("保存しました", MsgBoxStyle.Information, "＠dream")
                readSettingName = txtSettingName.Text
                Call Show_Again()
                Call Txt_AllClear()
                btnChange.Enabled = False
                CmbRight.Enabled = False
                txtSettingName.Enabled = False
                cmbURL.Enabled = False
            End If
            XD_Spe = Nothing
        ElseIf nameFree = True Then
            Dim XD_Spe As XMLData_str = XMLRead_Spe(readSettingName)


            XD_Spe.SettingName = txtSettingName.Text
            For count As Integer = 1 To rightArr.Length
                If CmbRight.Text = rightArr(count - 1) Then
                    XD_Spe.RightFlg = count - 1
                End If
            Next
            If String.IsNullOrEmpty(cmbURL.Text) Then
                XD_Spe.Url = "http://twitter.com/"
            Else
                XD_Spe.Url = cmbURL.Text
            End If

            If XMLDataCreate(XD_Spe.GUID, XD_Spe) Then
                MsgBox("保存しました", MsgBoxStyle.Information, "＠dream")
                readSettingName = txtSettingName.Text
                Call Show_Again()
                Call Txt_AllClear()
                btnChange.Enabled = False
                CmbRight.Enabled = False
                txtSettingName.Enabled = False
            Else
                MsgBox("保存できませんでした", MsgBoxStyle.Exclamation, "＠dream")
            End If
            XD_Spe = Nothing

        Else
            MsgBox("同じ名前の設定名があります", MsgBoxStyle.Exclamation, "＠dream")
        End If
        ' Runs on every outcome, so the list always reflects storage and the saved or original
        ' name is reselected.
        Call Show_Again()
        Me.lstItems.SetSelected(GetIndex(readSettingName), True)
    End Sub

    ''' <summary>
    ''' Editing sharing, the name or the URL disables OK, Delete, Copy and the other actions until
    ''' the change is saved. btnChange is enabled only when a profile is loaded and the name is not
    ''' empty.
    ''' </summary>
    Private Sub CmbRight_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbRight.SelectedIndexChanged
        Call Delbtn_Change(False)
        If String.IsNullOrEmpty(txtSettingName.Text) Or String.IsNullOrEmpty(readSettingName) Then
            btnChange.Enabled = False
        Else
            btnChange.Enabled = True
        End If
    End Sub

    Private Sub TxtSettingName_TextChanged(sender As Object, e As System.EventArgs) Handles txtSettingName.TextChanged
        Call Delbtn_Change(False)
        If String.IsNullOrEmpty(txtSettingName.Text) Or String.IsNullOrEmpty(readSettingName) Then
            btnChange.Enabled = False
        Else
            btnChange.Enabled = True
        End If
    End Sub

    Private Sub CmbURL_TextChanged(sender As Object, e As System.EventArgs) Handles cmbURL.TextChanged
        Call Delbtn_Change(False)
        If String.IsNullOrEmpty(txtSettingName.Text) Or String.IsNullOrEmpty(readSettingName) Then
            btnChange.Enabled = False
        Else
            btnChange.Enabled = True
        End If
    End Sub
End Class
