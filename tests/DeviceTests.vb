Imports System.IO
Imports R = VSP.My.Resources.Resources

''' <summary>
''' Device search, model boxes, address list and saved lists.
''' </summary>
Public Class DeviceTests

    <Fact>
    Public Sub RescanListsTheDevicesOfTheTickedModelAndSelectsTheFirst()
        OnUi(Sub()
                 Dim main As VSP.frmMain = Started()
                 main.Enabled = True
                 main.CheckBoxWF60.Checked = True
                 Raise(main, "ButtonRescan_Click", main.ButtonRescan)
                 Assert.True(main.Enabled)
                 Assert.Equal({"127.0.0.12 (00:0A:3C:00:00:12)  -- WF60", "127.0.0.13 (00:0A:3C:00:00:13)  -- WF60"}, main.ComboIp.Items.Cast(Of String)())
                 Assert.Equal(0, main.ComboIp.SelectedIndex)
                 Assert.Equal("2000", main.txtRemotePort.Text)
                 Assert.True(OwnEnabled(main.btnAdd))
                 main.CheckBoxWF60.Checked = False
                 Raise(main, "ButtonRescan_Click", main.ButtonRescan)
                 Assert.Equal({R.String31}, Messages)
             End Sub)
    End Sub

    <Fact>
    Public Sub SearchLabelsEachModelAsItsTabDoes()
        OnUi(Sub()
                 Dim main As VSP.frmMain = Started()
                 Dim searches = {(main.CheckBoxWF62, True, "127.0.0.11 (00:0A:3C:00:00:11)  -- WF62"),
                                 (main.CheckBoxET60, True, "127.0.0.14 (00:0A:3C:00:00:14)  -- ET60"),
                                 (main.CheckBoxET62, True, "127.0.0.15 (00:0A:3C:00:00:15)  -- ET62"),
                                 (main.CheckBoxWWA, True, "127.0.0.16 (00:0A:3C:00:00:16)  [Wireless]"),
                                 (main.CheckBoxEditWF62, False, "127.0.0.11 (00:0A:3C:00:00:11)  -- WF62"),
                                 (main.CheckBoxEditWF60, False, "127.0.0.12 (00:0A:3C:00:00:12)  -- WF60"),
                                 (main.CheckBoxEditET60, False, "127.0.0.14 (00:0A:3C:00:00:14)  -- ET60"),
                                 (main.CheckBoxEditET62, False, "127.0.0.15 (00:0A:3C:00:00:15)  -- ET62"),
                                 (main.CheckBoxEditWWA, False, "127.0.0.16 (00:0A:3C:00:00:16)  [Wireless]")}
                 For Each search In searches
                     search.Item1.Checked = True
                     Raise(main, If(search.Item2, "ButtonRescan_Click", "ButtonEditRescan_Click"), Nothing)
                     Assert.Equal(search.Item3, If(search.Item2, main.ComboIp, main.ComboEditIp).Items(0))
                 Next
             End Sub)
    End Sub

    <Fact>
    Public Sub ModelBoxesActAsOneGroupPerTabAndSetTheDefaultPort()
        OnUi(Sub()
                 Dim main As VSP.frmMain = Started()
                 main.CheckBoxWF62.Checked = True
                 Assert.Equal("5074", main.txtRemotePort.Text)
                 Assert.False(main.CheckBoxET62.Checked)
                 main.CheckBoxWWA.Checked = True
                 Assert.Equal("8094", main.txtRemotePort.Text)
                 Assert.False(main.CheckBoxWF62.Checked)
                 main.CheckBoxEditWF60.Checked = True
                 Assert.Equal("2000", main.txtRemotePort2.Text)
                 Assert.False(main.CheckBoxEditET62.Checked)
                 Assert.True(main.CheckBoxWWA.Checked)
             End Sub)
    End Sub

    <Fact>
    Public Sub AddressListTakesFoundAndTypedAddressesOnceEach()
        OnUi(Sub()
                 Dim main As VSP.frmMain = Started()
                 main.CheckBoxWWA.Checked = True
                 Raise(main, "ButtonRescan_Click", main.ButtonRescan)
                 Raise(main, "btnAdd_Click", main.btnAdd)
                 AddTyped(main, "127.0.0.14", "5000")
                 AddTyped(main, "127.0.0.99", "5000")
                 AddTyped(main, "127.0.0.14", "5000")
                 Assert.Equal({R.String8}, Messages)
                 Assert.Equal({"127.0.0.16|8094|00:0A:3C:00:00:16|(Wireless)", "127.0.0.14|5000|00:0A:3C:00:00:14|", "127.0.0.99|5000|-|"}, Rows(main.lvIpList))
                 Assert.True(OwnEnabled(main.btnCreate))
                 main.lvIpList.Items(1).Selected = True
                 Raise(main, "btnDelOne_Click", main.btnDelOne)
                 Assert.Equal({"127.0.0.16|8094|00:0A:3C:00:00:16|(Wireless)", "127.0.0.99|5000|-|"}, Rows(main.lvIpList))
                 Raise(main, "btnDelAll_Click", main.btnDelAll)
                 Assert.Empty(main.lvIpList.Items)
                 Assert.False(OwnEnabled(main.btnCreate))
             End Sub)
    End Sub

    <Fact>
    Public Sub PortOutsideOneTo65535IsRefused()
        OnUi(Sub()
                 Dim main As VSP.frmMain = Started()
                 AddTyped(main, "127.0.0.14", "0")
                 AddTyped(main, "127.0.0.14", "65536")
                 AddTyped(main, "127.0.0.14", "99999999999")
                 Assert.Equal({R.String6, R.String6, R.String6}, Messages)
                 Assert.Empty(main.lvIpList.Items)
             End Sub)
    End Sub

    <Fact>
    Public Sub SavedListLoadsIntoTheOtherTab()
        OnUi(Sub()
                 Dim main As VSP.frmMain = Started()
                 AddTyped(main, "127.0.0.14", "5000")
                 AddTyped(main, "127.0.0.15", "5001")
                 Dim list As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".txt")
                 ChooseFile(list)
                 Raise(main, "btnSaveList_Click", main.btnSaveList)
                 Assert.Equal("127.0.0.14:5000" & vbCrLf & "127.0.0.15:5001" & vbCrLf, File.ReadAllText(list))
                 ChooseFile(list)
                 Raise(main, "btnLoadList_Click", main.btnLoadList2)
                 Assert.Equal({"127.0.0.14|5000|-|", "127.0.0.15|5001|-|"}, Rows(main.lvIpList2))
             End Sub)
    End Sub

    <Fact>
    Public Sub LoadKeepsOnlyLinesWithAnAddressBeforeTheColon()
        OnUi(Sub()
                 Dim main As VSP.frmMain = Started()
                 Dim list As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".txt")
                 File.WriteAllLines(list, {":5000", "", "127.0.0.14:5000:more", "127.0.0.15"})
                 ChooseFile(list)
                 Raise(main, "btnLoadList_Click", main.btnLoadList)
                 Assert.Equal({"127.0.0.14|5000"}, Rows(main.lvIpList))
             End Sub)
    End Sub

End Class
