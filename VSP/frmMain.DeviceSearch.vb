' Runs a device search on a background thread and fills one of two IP lists with what it finds.
' isCreate picks the side: one branch reads the CheckBox* options and the other reads the
' CheckBoxEdit* options. For each checked family it calls the matching get* search with a preset
' buffer and a count. It turns each found entry into a display line plus its port and type value
' and passes them to changeCombo through Me.Invoke, so every control update runs on the UI thread.
' After all searches it selects the first item if any were added, then calls changeDisable and
' finally closeWaitForm.
Imports System.Runtime.InteropServices
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "検索スレッド"

    ''' <summary>
    ''' Meant to run off the UI thread, since every control change goes through Me.Invoke. Invoke
    ''' waits until the UI thread has run the delegate, so items are added in search order. Because
    ''' of that wait, the wait form is closed only after the whole list and the disable step are
    ''' done. The checked families are searched one after another rather than in parallel, so the
    ''' total time is the sum of the searches.
    ''' </summary>
    Private Sub searchThread()
        'フォームのメンバーにアクセスするためInvokeを使用
        'ComboIp(ComboEditIp).Itemsをクリア
        Me.Invoke(New delegateClearDevList(AddressOf Me.clearCombo))
        ' Holds the number of valid entries in wf62array. Starting at 0 means nothing is listed if
        ' getWF62 leaves it unchanged.
        Dim wf62Count As Integer = 0
        ' Buffer handed to getWF62. Every slot is preset with the same placeholder address and
        ' name strings and the same port value, and the loop below reads back only the first
        ' wf62Count slots.
        Dim wf62array() As DeviceInfo = _
                {New DeviceInfo("000.000.000.000", "00:00:00:00:00:00", 5074, 0, 0), New DeviceInfo("000.000.000.000", "00:00:00:00:00:00", 5074, 0, 0), New DeviceInfo("000.000.000.000", "00:00:00:00:00:00", 5074, 0, 0), New DeviceInfo("000.000.000.000", "00:00:00:00:00:00", 5074, 0, 0), New DeviceInfo("000.000.000.000", "00:00:00:00:00:00", 5074, 0, 0), New DeviceInfo("000.000.000.000", "00:00:00:00:00:00", 5074, 0, 0), New DeviceInfo("000.000.000.000", "00:00:00:00:00:00", 5074, 0, 0), New DeviceInfo("000.000.000.000", "00:00:00:00:00:00", 5074, 0, 0), New DeviceInfo("000.000.000.000", "00:00:00:00:00:00", 5074, 0, 0), New DeviceInfo("000.000.000.000", "00:00:00:00:00:00", 5074, 0, 0), New DeviceInfo("000.000.000.000", "00:00:00:00:00:00", 5074, 0, 0), New DeviceInfo("000.000.000.000", "00:00:00:00:00:00", 5074, 0, 0), New DeviceInfo("000.000.000.000", "00:00:00:00:00:00", 5074, 0, 0), New DeviceInfo("000.000.000.000", "00:00:00:00:00:00", 5074, 0, 0), New DeviceInfo("000.000.000.000", "00:00:00:00:00:00", 5074, 0, 0), New DeviceInfo("000.000.000.000", "00:00:00:00:00:00", 5074, 0, 0)}
        Dim wf60Count As Integer = 0
        ' Same layout as the WF62 buffer, with its own preset port value, used only by the WF60
        ' search.
        Dim wf60array() As DeviceInfo = _
                {New DeviceInfo("000.000.000.000", "00:00:00:00:00:00", 2000, 0, 0), New DeviceInfo("000.000.000.000", "00:00:00:00:00:00", 2000, 0, 0), New DeviceInfo("000.000.000.000", "00:00:00:00:00:00", 2000, 0, 0), New DeviceInfo("000.000.000.000", "00:00:00:00:00:00", 2000, 0, 0), New DeviceInfo("000.000.000.000", "00:00:00:00:00:00", 2000, 0, 0), New DeviceInfo("000.000.000.000", "00:00:00:00:00:00", 2000, 0, 0), New DeviceInfo("000.000.000.000", "00:00:00:00:00:00", 2000, 0, 0), New DeviceInfo("000.000.000.000", "00:00:00:00:00:00", 2000, 0, 0), New DeviceInfo("000.000.000.000", "00:00:00:00:00:00", 2000, 0, 0), New DeviceInfo("000.000.000.000", "00:00:00:00:00:00", 2000, 0, 0), New DeviceInfo("000.000.000.000", "00:00:00:00:00:00", 2000, 0, 0), New DeviceInfo("000.000.000.000", "00:00:00:00:00:00", 2000, 0, 0), New DeviceInfo("000.000.000.000", "00:00:00:00:00:00", 2000, 0, 0), New DeviceInfo("000.000.000.000", "00:00:00:00:00:00", 2000, 0, 0), New DeviceInfo("000.000.000.000", "00:00:00:00:00:00", 2000, 0, 0), New DeviceInfo("000.000.000.000", "00:00:00:00:00:00", 2000, 0, 0)}
        Dim et60Count As Integer = 0
        ' Shared by the ET60 and ET62 searches. The ET62 search refills this buffer and et60Count,
        ' which is only sound because the ET60 results have already been passed to changeCombo by
        ' the time getET62 runs.
        Dim et60array() As DeviceInfo = _
                {New DeviceInfo("000.000.000.000", "00:00:00:00:00:00", 5000, 0, 0), New DeviceInfo("000.000.000.000", "00:00:00:00:00:00", 5000, 0, 0), New DeviceInfo("000.000.000.000", "00:00:00:00:00:00", 5000, 0, 0), New DeviceInfo("000.000.000.000", "00:00:00:00:00:00", 5000, 0, 0), New DeviceInfo("000.000.000.000", "00:00:00:00:00:00", 5000, 0, 0), New DeviceInfo("000.000.000.000", "00:00:00:00:00:00", 5000, 0, 0), New DeviceInfo("000.000.000.000", "00:00:00:00:00:00", 5000, 0, 0), New DeviceInfo("000.000.000.000", "00:00:00:00:00:00", 5000, 0, 0), New DeviceInfo("000.000.000.000", "00:00:00:00:00:00", 5000, 0, 0), New DeviceInfo("000.000.000.000", "00:00:00:00:00:00", 5000, 0, 0), New DeviceInfo("000.000.000.000", "00:00:00:00:00:00", 5000, 0, 0), New DeviceInfo("000.000.000.000", "00:00:00:00:00:00", 5000, 0, 0), New DeviceInfo("000.000.000.000", "00:00:00:00:00:00", 5000, 0, 0), New DeviceInfo("000.000.000.000", "00:00:00:00:00:00", 5000, 0, 0), New DeviceInfo("000.000.000.000", "00:00:00:00:00:00", 5000, 0, 0), New DeviceInfo("000.000.000.000", "00:00:00:00:00:00", 5000, 0, 0)}
        Dim wwaCount As Integer = 0
        ' Buffer for the WWA search, laid out like the others with its own preset port value.
        Dim wwaarray() As DeviceInfo = _
               {New DeviceInfo("000.000.000.000", "00:00:00:00:00:00", 8094, 0, 0), New DeviceInfo("000.000.000.000", "00:00:00:00:00:00", 8094, 0, 0), New DeviceInfo("000.000.000.000", "00:00:00:00:00:00", 8094, 0, 0), New DeviceInfo("000.000.000.000", "00:00:00:00:00:00", 8094, 0, 0), New DeviceInfo("000.000.000.000", "00:00:00:00:00:00", 8094, 0, 0), New DeviceInfo("000.000.000.000", "00:00:00:00:00:00", 8094, 0, 0), New DeviceInfo("000.000.000.000", "00:00:00:00:00:00", 8094, 0, 0), New DeviceInfo("000.000.000.000", "00:00:00:00:00:00", 8094, 0, 0), New DeviceInfo("000.000.000.000", "00:00:00:00:00:00", 8094, 0, 0), New DeviceInfo("000.000.000.000", "00:00:00:00:00:00", 8094, 0, 0), New DeviceInfo("000.000.000.000", "00:00:00:00:00:00", 8094, 0, 0), New DeviceInfo("000.000.000.000", "00:00:00:00:00:00", 8094, 0, 0), New DeviceInfo("000.000.000.000", "00:00:00:00:00:00", 8094, 0, 0), New DeviceInfo("000.000.000.000", "00:00:00:00:00:00", 8094, 0, 0), New DeviceInfo("000.000.000.000", "00:00:00:00:00:00", 8094, 0, 0), New DeviceInfo("000.000.000.000", "00:00:00:00:00:00", 8094, 0, 0)}
        Dim returnValue As Integer
        Dim count As Integer
        ' strETLabel and strWfLabel serve the isCreate branch. strETLabelSaved, strWwaLabelSaved
        ' and strWF62Label serve the other branch. strWF60Label and strWwaLabel are each used by
        ' one branch only, despite the naming.
        Dim strETLabel, strWfLabel As String
        Dim strETLabelSaved As String
        Dim strWwaLabel, strWwaLabelSaved As String
        Dim strWF60Label As String
        Dim strWF62Label As String
        ' isCreate decides which set of checkboxes drives the search and whether selectComboIndex
        ' is later called with True or False. The same changeCombo delegate is used in both
        ' branches, so the target list is not chosen by this method.
        If isCreate = True Then
            'WF62を検索する場合
            If CheckBoxWF62.Checked = True Then
                'WF62の検索
                returnValue = getWF62(wf62array, wf62Count)
                'WF62が見つかった場合 ComboIpに追加
                If returnValue = 0 And wf62Count <> 0 Then
                    ' Reached only when getWF62 returned 0 and reported at least one device. A
                    ' failing search or zero hits adds nothing for this family and does not stop
                    ' the families that follow.
                    For count = 0 To wf62Count - 1
                        '(typeInfo & 0xf0)が0x40でWF62の場合ラベルに追加
                        If (wf62array(count).typeInfo And typeDevice_Mask) = typeWF62 Then
                            ' Worked example: for an entry with ip "a", name "b" and a masked type
                            ' equal to typeWF62, the text becomes "a (b)  -- WF62". An entry of
                            ' any other type is still listed, just with no suffix.
                            strWfLabel = "  -- WF62"
                        Else
                            strWfLabel = ""
                        End If
                        'ComboIp(ComboEditIp).Itemsに追加
                        Me.Invoke(New delegateChangeDevList(AddressOf Me.changeCombo), _
                                  New Object() {wf62array(count).ip + " (" + wf62array(count).name_MacAdrs + ")" + strWfLabel, _
                                                wf62array(count).portNumber, _
                                                wf62array(count).typeInfo})
                    Next
                End If
            End If
            'WF60を検索する場合
            If CheckBoxWF60.Checked = True Then
                'WF60の検索
                returnValue = getWF60(wf60array, wf60Count)
                'WF60が見つかった場合 ComboIpに追加
                If returnValue = 0 And wf60Count <> 0 Then
                    ' Same pattern as the WF62 loop. Each entry passes three values to
                    ' changeCombo: the display text, the entry's portNumber and its raw typeInfo,
                    ' which is not masked.
                    For count = 0 To wf60Count - 1
                        '(typeInfo & 0xf0)が0x30でWF60の場合のラベル
                        If (wf60array(count).typeInfo And typeDevice_Mask) = typeWF60 Then
                            ' The label depends only on the device field of typeInfo, so a WF60
                            ' search result of another device type is listed without the WF60
                            ' suffix.
                            strWF60Label = "  -- WF60"
                        Else
                            strWF60Label = ""
                        End If
                        'ComboIp(ComboEditIp).Itemsに追加
                        Me.Invoke(New delegateChangeDevList(AddressOf Me.changeCombo), _
                                  New Object() {wf60array(count).ip + " (" + wf60array(count).name_MacAdrs + ")" + strWF60Label, _
                                                wf60array(count).portNumber, _
                                                wf60array(count).typeInfo})
                    Next
                End If
            End If
            'ET60を検索する場合
            If CheckBoxET60.Checked = True Then
                'ET60の検索
                returnValue = getET60(et60array, et60Count)
                'ET60が見つかった場合 ComboIpに追加
                If returnValue = 0 And et60Count <> 0 Then
                    ' The masked device field is compared for equality with each constant, so at
                    ' most one label applies per entry. A masked value that matches neither ET
                    ' constant is listed with no suffix.
                    For count = 0 To et60Count - 1
                        '(typeInfo & 0xf0)が0x20でET62、0x10でET60の場合ラベルに追加
                        If (et60array(count).typeInfo And typeDevice_Mask) = typeET62 Then
                            strETLabel = "  -- ET62"
                        ElseIf (et60array(count).typeInfo And typeDevice_Mask) = typeET60 Then
                            strETLabel = "  -- ET60"
                        Else
                            strETLabel = ""
                        End If
                        'ComboIp(ComboEditIp).Itemsに追加
                        Me.Invoke(New delegateChangeDevList(AddressOf Me.changeCombo), _
                                  New Object() {et60array(count).ip + " (" + et60array(count).name_MacAdrs + ")" + strETLabel, _
                                                et60array(count).portNumber, _
                                                et60array(count).typeInfo})
                    Next
                End If
            End If
            'ET62を検索する場合
            If CheckBoxET62.Checked = True Then
                'ET62の検索
                returnValue = getET62(et60array, et60Count)
                'ET62が見つかった場合 ComboIpに追加
                If returnValue = 0 And et60Count <> 0 Then
                    ' Nothing here removes duplicates, so a device reported by both the ET60 and
                    ' ET62 searches gets two entries in the list.
                    For count = 0 To et60Count - 1
                        '(typeInfo & 0xf0)が0x20でET62、0x10でET60の場合ラベルに追加
                        If (et60array(count).typeInfo And typeDevice_Mask) = typeET62 Then
                            strETLabel = "  -- ET62"
                        ElseIf (et60array(count).typeInfo And typeDevice_Mask) = typeET60 Then
                            strETLabel = "  -- ET60"
                        Else
                            strETLabel = ""
                        End If
                        'ComboIp(ComboEditIp).Itemsに追加
                        Me.Invoke(New delegateChangeDevList(AddressOf Me.changeCombo), _
                                  New Object() {et60array(count).ip + " (" + et60array(count).name_MacAdrs + ")" + strETLabel, _
                                                et60array(count).portNumber, _
                                                et60array(count).typeInfo})
                    Next
                End If
            End If
            'WWAを検索する場合
            If CheckBoxWWA.Checked = True Then
                'WWAの検索
                returnValue = getWWA(wwaarray, wwaCount)
                'WWAが見つかった場合 ComboIpに追加
                If returnValue = 0 And wwaCount <> 0 Then
                    For count = 0 To wwaCount - 1
                        ' WWA entries are labelled from the LAN-type field of typeInfo, taken with
                        ' typeLAN_Mask, rather than from the device field. The full typeInfo is
                        ' still passed to changeCombo unchanged.
                        If (wwaarray(count).typeInfo And typeLAN_Mask) = typeMUSEN Then
                            strWwaLabel = "  [Wireless]"
                        ElseIf (wwaarray(count).typeInfo And typeLAN_Mask) = typeYUSEN Then
                            strWwaLabel = "  [Wired]"
                        Else
                            strWwaLabel = ""
                        End If
                        'ComboIp(ComboEditIp).Itemsに追加
                        Me.Invoke(New delegateChangeDevList(AddressOf Me.changeCombo), _
                                  New Object() {wwaarray(count).ip + " (" + wwaarray(count).name_MacAdrs + ")" + strWwaLabel, _
                                                wwaarray(count).portNumber, _
                                                wwaarray(count).typeInfo})
                    Next
                End If
            End If

            ' Selecting index 0 on an empty list is never attempted.
            If ComboIp.Items.Count <> 0 Then
                'ComboIp.SelectedIndexを0に
                Me.Invoke(New delegateSelectComboIndex(AddressOf Me.selectComboIndex), _
                          True)
            End If
        Else
            'WF62を検索する場合
            If CheckBoxEditWF62.Checked = True Then
                'WF62の検索
                returnValue = getWF62(wf62array, wf62Count)
                'WF62が見つかった場合 ComboEditIpに追加
                If returnValue = 0 And wf62Count <> 0 Then
                    ' Counterpart of the isCreate WF62 block. It builds the same "ip (name)" text
                    ' with the same suffix rule and calls the same changeCombo delegate, only
                    ' keyed on CheckBoxEditWF62.
                    For count = 0 To wf62Count - 1
                        '(typeInfo And &HF0)が&H40でWF62の場合のラベル
                        If (wf62array(count).typeInfo And typeDevice_Mask) = typeWF62 Then
                            strWF62Label = "  -- WF62"
                        Else
                            strWF62Label = ""
                        End If
                        'ComboEditIp.Itemsに追加
                        Me.Invoke(New delegateChangeDevList(AddressOf Me.changeCombo), _
                                  New Object() {wf62array(count).ip + " (" + _
                                                wf62array(count).name_MacAdrs + ")" + strWF62Label, _
                                                wf62array(count).portNumber, _
                                                wf62array(count).typeInfo})
                    Next
                End If
            End If
            'WF60を検索する場合
            If CheckBoxEditWF60.Checked = True Then
                'WF60の検索
                returnValue = getWF60(wf60array, wf60Count)
                'WF60が見つかった場合 ComboEditIpに追加
                If returnValue = 0 And wf60Count <> 0 Then
                    ' Mirrors the WF60 loop above, gated by CheckBoxEditWF60 instead of
                    ' CheckBoxWF60. The text, port and typeInfo passed to changeCombo are built
                    ' the same way.
                    For count = 0 To wf60Count - 1
                        '(typeInfo And &HF0)が&H30でWF60の場合のラベル
                        If (wf60array(count).typeInfo And typeDevice_Mask) = typeWF60 Then
                            strWF60Label = "  -- WF60"
                        Else
                            strWF60Label = ""
                        End If
                        'ComboEditIp.Itemsに追加
                        Me.Invoke(New delegateChangeDevList(AddressOf Me.changeCombo), _
                                  New Object() {wf60array(count).ip + " (" + _
                                                wf60array(count).name_MacAdrs + ")" + strWF60Label, _
                                                wf60array(count).portNumber, _
                                                wf60array(count).typeInfo})
                    Next
                End If
            End If
            'ET60を検索する場合
            If CheckBoxEditET60.Checked = True Then
                'ET60の検索
                returnValue = getET60(et60array, et60Count)
                'ET60が見つかった場合 ComboEditIpに追加
                If returnValue = 0 And et60Count <> 0 Then
                    ' Unlike the isCreate branch, each constant is tested as a bit with "<> 0"
                    ' instead of comparing the masked field. ET62 is tested first, so a typeInfo
                    ' with both bits set is labelled ET62.
                    For count = 0 To et60Count - 1
                        'typeInfoの&H20ビットでET62、&H10ビットでET60の場合ラベルに追加
                        If (et60array(count).typeInfo And typeET62) <> 0 Then
                            strETLabelSaved = "  -- ET62"
                        ElseIf (et60array(count).typeInfo And typeET60) <> 0 Then
                            strETLabelSaved = "  -- ET60"
                        Else
                            strETLabelSaved = ""
                        End If
                        'ComboEditIp.Itemsに追加
                        Me.Invoke(New delegateChangeDevList(AddressOf Me.changeCombo), _
                                  New Object() {et60array(count).ip + " (" + _
                                                et60array(count).name_MacAdrs + ")" + strETLabelSaved, _
                                                et60array(count).portNumber, _
                                                et60array(count).typeInfo})
                    Next
                End If
            End If
            'ET62を検索する場合
            If CheckBoxEditET62.Checked = True Then
                'ET62の検索
                returnValue = getET62(et60array, et60Count)
                'ET62が見つかった場合 ComboEditIpに追加
                If returnValue = 0 And et60Count <> 0 Then
                    ' Uses the same bit tests as the ET60 block above. The shared et60array and
                    ' et60Count have just been refilled by getET62, so only ET62 search results
                    ' are read here.
                    For count = 0 To et60Count - 1
                        'typeInfoの&H20ビットでET62、&H10ビットでET60の場合ラベルに追加
                        If (et60array(count).typeInfo And typeET62) <> 0 Then
                            strETLabelSaved = "  -- ET62"
                        ElseIf (et60array(count).typeInfo And typeET60) <> 0 Then
                            strETLabelSaved = "  -- ET60"
                        Else
                            strETLabelSaved = ""
                        End If
                        'ComboEditIp.Itemsに追加
                        Me.Invoke(New delegateChangeDevList(AddressOf Me.changeCombo), _
                                  New Object() {et60array(count).ip + " (" + _
                                                et60array(count).name_MacAdrs + ")" + strETLabelSaved, _
                                                et60array(count).portNumber, _
                                                et60array(count).typeInfo})
                    Next
                End If
            End If
            'WWAを検索する場合
            If CheckBoxEditWWA.Checked = True Then
                'WWAの検索
                returnValue = getWWA(wwaarray, wwaCount)
                'WWAが見つかった場合 ComboEditIpに追加
                If returnValue = 0 And wwaCount <> 0 Then
                    ' Same LAN-type labelling as the isCreate WWA block, stored in
                    ' strWwaLabelSaved. The rest of the entry passes to changeCombo unchanged.
                    For count = 0 To wwaCount - 1
                        If (wwaarray(count).typeInfo And typeLAN_Mask) = typeMUSEN Then
                            strWwaLabelSaved = "  [Wireless]"
                        ElseIf (wwaarray(count).typeInfo And typeLAN_Mask) = typeYUSEN Then
                            strWwaLabelSaved = "  [Wired]"
                        Else
                            strWwaLabelSaved = ""
                        End If
                        'ComboEditIp.Itemsに追加
                        Me.Invoke(New delegateChangeDevList(AddressOf Me.changeCombo), _
                                  New Object() {wwaarray(count).ip + " (" + _
                                                wwaarray(count).name_MacAdrs + ")" + strWwaLabelSaved, _
                                                wwaarray(count).portNumber, _
                                                wwaarray(count).typeInfo})
                    Next
                End If
            End If

            ' Guarded like the isCreate branch, so selectComboIndex is never asked to select index
            ' 0 of an empty list. This branch passes False where the other passes True.
            If ComboEditIp.Items.Count <> 0 Then
                'ComboEditIp.SelectedIndexを0に
                Me.Invoke(New delegateSelectComboIndex(AddressOf Me.selectComboIndex), _
                          False)
            End If
        End If
        'Disable用デリゲート呼び出し
        Me.Invoke(New delegateChangeDisable(AddressOf changeDisable))
        '待機フォームを閉じる
        Me.Invoke(New delegateCloseWaitForm(AddressOf closeWaitForm))
    End Sub


#End Region

    Private Sub tabCreate_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs)
    End Sub

End Class
