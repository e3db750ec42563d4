Imports System.Windows.Forms
Imports VoiceCallManager
Imports Xunit

''' <summary>Detect Devices and the settings screens, opened from the main window's menus.</summary>
<Collection("database")>
Public Class SettingsTests
    <Fact>
    Public Sub ADetectedModemIsSavedAsAChannelThatTheCallWindowShows()
        Dim dir As String = OpenMain()
        Const port As String = "/dev/ttyUSB9"
        ' Runs the modem on a pseudo-terminal linked at port.
        Dim modem As Process = StartModem(port, dir)
        Try
            ObjMDI.mnudetect.PerformClick()
            ' Single fails if the port is listed zero times or twice.
            Dim row As DataGridViewRow = ObjDetectDevice.dgvports.Rows.Cast(Of DataGridViewRow).Single(Function(r) r.Cells(0).Value = port)
            ' The grid columns are port, channel, modem type, direction and a blank.
            row.SetValues(port, "Channel2", "BSNL 3G", "OutGoing", "")
            ObjDetectDevice.cmdsave.PerformClick()
            ' The saved row's column order differs from the grid: channel, port, an empty field,
            ' type, direction.
            Assert.Equal({"Channel2|" & port & "||BSNL 3G|OutGoing"}, Rows("select * from portsetting"))
            ' Saving also updates the program's current channel and the call window's channel 2
            ' label.
            Assert.Equal("Channel2", ChannelStr)
            Assert.Equal("COM Port : " & port, ObjVoiceCall.lblcom2.Text)
        Finally
            ' Kills the modem process even on failure so the pseudo-terminal link goes away.
            modem.Kill()
            ObjDetectDevice.Close()
            ObjMDI.Hide()
        End Try
    End Sub

    <Fact>
    Public Sub SettingsSmsTextsAndSimNumbersAreSavedAndReadBack()
        OpenMain()
        ObjMDI.mnusetting1.PerformClick()
        ObjSetting.txtdelay.Text = "45"
        ObjSetting.chkdtmf.Checked = True
        ObjSetting.txtdtmfinv.Text = "1500"
        ' Saving shows one box, captioned "Save".
        Assert.Equal({"Save"}, Answering(Sub() ObjSetting.cmdsave.PerformClick()))
        ObjSetting.Close()
        ' Reopening the screen reads the values back from the database.
        ObjMDI.mnusetting1.PerformClick()
        Assert.Equal({"45", "1500"}, {ObjSetting.txtdelay.Text, ObjSetting.txtdtmfinv.Text})
        Assert.True(ObjSetting.chkdtmf.Checked)
        ObjSetting.Close()

        ' A channel's SMS text is saved once; adding the channel again is refused.
        ObjMDI.mnusmssettings.PerformClick()
        ' The second pass adds the same channel again, which is refused, so the first text stays.
        For Each text As String In {"Thanks", "Again"}
            ObjSMSSetting.addtool1.PerformClick()
            ObjSMSSetting.cmbchannel.Text = "Channel1"
            ObjSMSSetting.txtsms.Text = text
            Answering(Sub() ObjSMSSetting.savetool1.PerformClick())
        Next
        Assert.Equal({"Channel1|Thanks"}, Rows("select * from smssettings"))
        Assert.Equal("Thanks", ObjSMSSetting.lsvsetting.Items(0).SubItems(2).Text)
        ' Ticking an entry whose text is empty (NULL) shows it with no text.
        Exec("update smssettings set smstext=NULL")
        ' Cancel reloads the list from the table, so the list now reflects the NULL text.
        ObjSMSSetting.canceltool1.PerformClick()
        ' Unticking first makes the next tick a real change, so the form reacts to it.
        ObjSMSSetting.lsvsetting.Items(0).Checked = False
        ObjSMSSetting.lsvsetting.Items(0).Checked = True
        Assert.Equal({"Channel1", ""}, {ObjSMSSetting.cmbchannel.Text, ObjSMSSetting.txtsms.Text})
        ObjSMSSetting.Close()

        ObjMDI.mnumapsim.PerformClick()
        ObjSimMap.dgvmap.Rows.Add("404450000000001", "9999900000")
        ObjSimMap.cmdsave.PerformClick()
        ObjSimMap.Close()
        ' Reopening reads the saved mapping back into the grid.
        ObjMDI.mnumapsim.PerformClick()
        Assert.Equal("9999900000", ObjSimMap.dgvmap.Rows(0).Cells(1).Value)
        ObjSimMap.Close()
        ObjMDI.Hide()
    End Sub

    <Fact>
    Public Sub AnEditOnTheGroupSelectionScreenChangesTheRowOfItsKeyOnly()
        OpenMain()
        ' Two rows in one group, told apart by their DTMF entry.
        Exec("insert into groupselectionfile values('G',1,'one.wav')")
        Exec("insert into groupselectionfile values('G',2,'two.wav')")
        ObjMDI.mnugroupselaudio.PerformClick()
        ObjGroupSelAudio.cmbgroup.Text = "G"
        ObjGroupSelAudio.edittool1.PerformClick()
        ' The edit targets the row keyed by DTMF 1.
        ObjGroupSelAudio.cmbdtmf.Text = "1"
        ObjGroupSelAudio.rdoaudio1.Checked = True
        ObjGroupSelAudio.txtaudio1.Text = "new.wav"
        ObjGroupSelAudio.savetool1.PerformClick()
        ' Row 1 takes the new file while row 2 is unchanged.
        Assert.Equal({"1|new.wav", "2|two.wav"}, Rows("select dtmfentry,audiofile from groupselectionfile order by dtmfentry"))
        ObjGroupSelAudio.Close()
        ObjMDI.Hide()
    End Sub
End Class
