Imports System.Xml
Imports System.Xml.XPath
Imports System.Text
Imports System.IO


''' <summary>
''' Saves and loads the program settings as one flat XML file, KJ.xml, in the user's folder. Each
''' Config property maps to one child element of ConfigData, and the loader matches those element
''' names literally.
''' </summary>
Module XMLConfig

	''' <summary>
	''' Escapes the five XML special characters so a value can sit between tags. The ampersand must
	''' be replaced first. Otherwise the ampersands added by the later replacements would be escaped
	''' again, and "&lt;" would end up as "&amp;amp;lt;" instead of "&amp;lt;".
	''' </summary>
	Public Function XML_Format(ByVal FormatString As String)
		' The ampersand replacement comes first for the reason the summary gives. The other four
		' can run in any order, because none of their replacements contains a character that a
		' later one would change. For example, a&<b becomes a&amp;&lt;b. A Nothing argument throws
		' at this first Replace, before anything is returned.
		FormatString = FormatString.Replace("&", "&amp;")
		' The apostrophe escape is needed only inside attribute values, but it does no harm in
		' element text, because the parser turns &apos; back into an apostrophe.
		FormatString = FormatString.Replace("'", "&apos;")
		FormatString = FormatString.Replace("<", "&lt;")
		FormatString = FormatString.Replace(">", "&gt;")
		' There is no matching unescape routine in this module, because the loader leaves that
		' work to the XML parser.
		FormatString = FormatString.Replace("""", "&quot;")
		Return (FormatString)
	End Function
	''' <summary>
	''' Writes every setting to KJ.xml, replacing any existing file. Booleans are written with
	''' ToString, which gives "True" or "False". The loader compares those two spellings exactly, so
	''' any other casing reads back as the default.
	''' </summary>
	Public Sub SaveConfigXMLData()
		' xx holds the whole document as text. These appends sit outside the Try, so an exception
		' from Encrypt or any ToString call leaves the sub and reaches the caller before the old
		' file is deleted.
		Dim xx As New System.Text.StringBuilder
		' FileNum is declared outside the Try so that the Catch can close the same file number
		' that FileOpen used.
		Dim FileNum As Short
		' GetConfigXMLData builds the same path, so a change here must be made in both places.
		Dim FileName As String = GetUserPath.UserPath & "\KJ.xml"


		' The whole document is built in memory first, and the existing file is touched only after
		' that.
		xx.Append("<?xml version=" & Chr(34) & "1.0" & Chr(34) & " encoding=" & Chr(34) & "utf-8" & Chr(34) & " ?>")
		' The line breaks and tabs are only for layout. The loader still meets these whitespace
		' runs as nodes, which is why the element cases there have to tolerate blank text.
		xx.Append(vbCrLf)
		xx.Append("<!-- Config Data -->")
		xx.Append(vbCrLf)
		xx.Append("<ConfigData>")
		xx.Append(vbCrLf)
		' This tab and the next line break leave a blank, indented line in front of Code. That
		' whitespace becomes part of the text the loader sees before the first element.
		xx.Append(vbTab)
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		' The value is encrypted first and then escaped. On load, the reader undoes the escaping
		' before Decrypt sees the text, so the two steps must stay in this order.
		xx.Append("<Code>" & XML_Format(Encription.Encrypt(Config.Code)) & "</Code>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		' Boolean settings depend on ToString giving True or False, which the loader compares
		' exactly. XML_Format leaves both words unchanged.
		xx.Append("<UseFilename>" & XML_Format(Config.UseFilename.ToString) & "</UseFilename>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		' Paths are escaped because they may contain & or <, either of which would make the file
		' fail to parse on the next load.
		xx.Append("<LibPath>" & XML_Format(Config.LibPath.ToString) & "</LibPath>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		' Same encrypt-then-escape order as Code. The loader decrypts this element too.
		xx.Append("<Licence>" & XML_Format(Encription.Encrypt(Config.Licence.ToString)) & "</Licence>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		' User is free text. It is saved escaped and loaded back unchanged, with no checks.
		xx.Append("<User>" & XML_Format(Config.User.ToString) & "</User>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		' The element names below are the keys GetConfigXMLData matches. Several differ in
		' spelling from their property names, such as DeckSelected, ShowGraphiceOnPause,
		' PlayerProgessMode and SingerAutoCapltalize. Renaming a tag on only one side makes that
		' setting stop loading, and files already saved keep the old name.
		xx.Append("<DeckSelected>" & XML_Format(Config.DeckSellected.ToString) & "</DeckSelected>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		xx.Append("<RemoveSinger>" & XML_Format(Config.RemoveSinger.ToString) & "</RemoveSinger>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		' The loader checks FontSize with IsNumeric and converts it with CInt, so a fractional
		' value written here comes back rounded.
		xx.Append("<FontSize>" & XML_Format(Config.FontSize.ToString) & "</FontSize>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		xx.Append("<FontBold>" & XML_Format(Config.FontBold.ToString) & "</FontBold>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		' Whatever is written here has no effect on the next load, because the LastCase case in
		' the loader sets an empty string instead.
		xx.Append("<LastCase>" & XML_Format(Config.LastCase.ToString) & "</LastCase>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		xx.Append("<RemoteCase>" & XML_Format(Config.RemoteCase.ToString) & "</RemoteCase>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		' The loader keeps RemotePort as the text it read once IsNumeric accepts it. It does not
		' convert the value to a number there.
		xx.Append("<RemotePort>" & XML_Format(Config.RemotePort.ToString) & "</RemotePort>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		' The tag is RemoteEnable while the property is RemoteEnabled. The loader's Case label
		' uses the tag spelling.
		xx.Append("<RemoteEnable>" & XML_Format(Config.RemoteEnabled.ToString) & "</RemoteEnable>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		xx.Append("<KeyMode>" & XML_Format(Config.Key_Mode.ToString) & "</KeyMode>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		' The TickerMsg tag holds Config.TickerBtm. The loader copies the text back unchanged.
		xx.Append("<TickerMsg>" & XML_Format(Config.TickerBtm.ToString) & "</TickerMsg>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		xx.Append("<TickerEnable>" & XML_Format(Config.TickerEnable.ToString) & "</TickerEnable>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		' The tag is spelled RunHighPriority and the property RunHighPrioty. Only the tag spelling
		' matters to the loader.
		xx.Append("<RunHighPriority>" & XML_Format(Config.RunHighPrioty.ToString) & "</RunHighPriority>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		xx.Append("<SwapScreen>" & XML_Format(Config.SwapScreen.ToString) & "</SwapScreen>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		' OpenScreen2InWindow is the tag for Config.Screen2InWindow.
		xx.Append("<OpenScreen2InWindow>" & XML_Format(Config.Screen2InWindow.ToString) & "</OpenScreen2InWindow>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		xx.Append("<AutoHideDjApp>" & XML_Format(Config.AutohideDjApp.ToString) & "</AutoHideDjApp>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		xx.Append("<FixedBend>" & XML_Format(Config.FixedBend.ToString) & "</FixedBend>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		xx.Append("<AutoFade>" & XML_Format(Config.AutoFade.ToString) & "</AutoFade>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		xx.Append("<FadeLevel>" & XML_Format(Config.FadeLevel.ToString) & "</FadeLevel>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		' The tag is ToolTips and the property is ToolTip.
		xx.Append("<ToolTips>" & XML_Format(Config.ToolTip.ToString) & "</ToolTips>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		' The tag uses MenuColor while the property is MenuColour. On load, any text that is not
		' numeric gives 0.
		xx.Append("<MenuColor>" & XML_Format(Config.MenuColour.ToString) & "</MenuColor>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		xx.Append("<DisableLoadWarning>" & XML_Format(Config.DisableLoadWarning.ToString) & "</DisableLoadWarning>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		xx.Append("<HideCaseWhenLoading>" & XML_Format(Config.HideCaseWhenLoading.ToString) & "</HideCaseWhenLoading>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		' MaxSingersOnScreen holds Config.MaxSingers. The loader falls back to 6 when the text is
		' not numeric.
		xx.Append("<MaxSingersOnScreen>" & XML_Format(Config.MaxSingers.ToString) & "</MaxSingersOnScreen>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		' ShowSongNameOnScreen is the tag for Config.ShowTrack.
		xx.Append("<ShowSongNameOnScreen>" & XML_Format(Config.ShowTrack.ToString) & "</ShowSongNameOnScreen>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		xx.Append("<Mode>" & XML_Format(Config.Mode.ToString) & "</Mode>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		' Version is written as text and loaded back unchanged, with no numeric check.
		xx.Append("<Version>" & XML_Format(Config.Version.ToString) & "</Version>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		xx.Append("<PauseOnLoadSinger>" & XML_Format(Config.PauseOnLoadSinger.ToString) & "</PauseOnLoadSinger>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		xx.Append("<ShowGraphiceOnPause>" & XML_Format(Config.ShowGraphicsOnPause.ToString) & "</ShowGraphiceOnPause>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		xx.Append("<AutoPlayDwellTime>" & XML_Format(Config.AutoPlayDwellTime.ToString) & "</AutoPlayDwellTime>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		xx.Append("<AutoPlayAutoStart>" & XML_Format(Config.AutoPlayAutoStart.ToString) & "</AutoPlayAutoStart>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		xx.Append("<AudioMono>" & XML_Format(Config.AudioMono.ToString) & "</AudioMono>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		' Device names are free text. Escaping is the only thing between them and the markup, and
		' the loader restores them exactly as read.
		xx.Append("<AudioDevice_A>" & XML_Format(Config.AudioDevice_A.ToString) & "</AudioDevice_A>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		xx.Append("<AudioDevice_B>" & XML_Format(Config.AudioDevice_B.ToString) & "</AudioDevice_B>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		xx.Append("<AudioSpeakers_A>" & XML_Format(Config.AudioSpeakers_A.ToString) & "</AudioSpeakers_A>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		xx.Append("<AudioSpeakers_B>" & XML_Format(Config.AudioSpeakers_B.ToString) & "</AudioSpeakers_B>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		xx.Append("<AudioBufferSize>" & XML_Format(Config.AudioBufferSize.ToString) & "</AudioBufferSize>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		' The tag carries an Audio_ prefix that the property BM_PlayerEndCut does not have.
		xx.Append("<Audio_BM_PlayerEndCut>" & XML_Format(Config.BM_PlayerEndCut.ToString) & "</Audio_BM_PlayerEndCut>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		' MeterLowRefresh is the tag for Config.Meter_Low_Refresh.
		xx.Append("<MeterLowRefresh>" & XML_Format(Config.Meter_Low_Refresh.ToString) & "</MeterLowRefresh>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		xx.Append("<PlayerProgessMode>" & XML_Format(Config.PlayerProgressMode.ToString) & "</PlayerProgessMode>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		' This tag holds KeepAspect. A separate property, Video_KeepAspect, is saved further down
		' under its own tag, and the loader restores the two independently.
		xx.Append("<VideoKeepAspectRatio>" & XML_Format(Config.KeepAspect.ToString) & "</VideoKeepAspectRatio>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		xx.Append("<EndSilenceDetectionTime>" & XML_Format(Config.EndSilenceDetectionTime.ToString) & "</EndSilenceDetectionTime>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		' FixedRotationMode is a flag. Text other than True or False loads as False.
		xx.Append("<FixedRotationMode>" & XML_Format(Config.FixedRotationMode.ToString) & "</FixedRotationMode>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		xx.Append("<PerformerMode>" & XML_Format(Config.PerformerMode.ToString) & "</PerformerMode>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		xx.Append("<BGMAutoPause>" & XML_Format(Config.BGMAutoPause.ToString) & "</BGMAutoPause>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		xx.Append("<BGMEndFadeSilenceDetectorLevel>" & XML_Format(Config.BGMEndFadeSilenceDetectorLevel.ToString) & "</BGMEndFadeSilenceDetectorLevel>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		xx.Append("<BGMPreFadeTime>" & XML_Format(Config.BGMPreFadeTime.ToString) & "</BGMPreFadeTime>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		xx.Append("<BGMLoadNextTrackOnPause>" & XML_Format(Config.BGMLoadNextTrackOnPause.ToString) & "</BGMLoadNextTrackOnPause>")
		xx.Append(vbCrLf)

		' The Locker group holds three flags, a path and a hide flag. Each is written with the
		' same tag-per-property pattern as the rest of the file.
		xx.Append(vbTab)
		xx.Append("<LockerEnable>" & XML_Format(Config.LockerEnable.ToString) & "</LockerEnable>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		xx.Append("<LockerSearchStore>" & XML_Format(Config.LockerSearchStore.ToString) & "</LockerSearchStore>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		' The tag says AskBeforeStoreUpdate while the property says AskBeforeUpdatingStore. The
		' Select-A-Track group below has the same mismatch.
		xx.Append("<LockerAskBeforeStoreUpdate>" & XML_Format(Config.LockerAskBeforeUpdatingStore.ToString) & "</LockerAskBeforeStoreUpdate>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		xx.Append("<LockerPath>" & XML_Format(Config.LockerPath.ToString) & "</LockerPath>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		xx.Append("<LockerHideCase>" & XML_Format(Config.LockerHideCase.ToString) & "</LockerHideCase>")
		xx.Append(vbCrLf)

		xx.Append(vbTab)
		' The Select-A-Track tags use hyphens where the properties use underscores. Hyphens are
		' legal inside XML names, but the loader's Case labels must keep the hyphenated spelling.
		xx.Append("<Select-A-TrackEnable>" & XML_Format(Config.Select_A_TrackEnable.ToString) & "</Select-A-TrackEnable>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		xx.Append("<Select-A-TrackSearchStore>" & XML_Format(Config.Select_A_TrackSearchStore.ToString) & "</Select-A-TrackSearchStore>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		xx.Append("<Select-A-TrackAskBeforeStoreUpdate>" & XML_Format(Config.Select_A_TrackAskBeforeUpdatingStore.ToString) & "</Select-A-TrackAskBeforeStoreUpdate>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		' The save path is free text. It is escaped here and restored unchanged.
		xx.Append("<Select-A-TrackSavePath>" & XML_Format(Config.Select_A_TrackSavePath.ToString) & "</Select-A-TrackSavePath>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		xx.Append("<Select-A-TrackHideCase>" & XML_Format(Config.Select_A_TrackHideCase.ToString) & "</Select-A-TrackHideCase>")
		xx.Append(vbCrLf)

		xx.Append(vbTab)
		xx.Append("<SearchAllWords>" & XML_Format(Config.SearchAllWords.ToString) & "</SearchAllWords>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		xx.Append("<DisableAutomaticFileChecking>" & XML_Format(Config.DisableAutomaticFileChecking.ToString) & "</DisableAutomaticFileChecking>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		' Skin is a module-level value, not a Config property, and is restored separately under
		' the same tag.
		xx.Append("<Skin>" & XML_Format(Skin.ToString) & "</Skin>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		' Unlike Code and Licence, this value is stored without Encrypt, and the loader reads it
		' back without Decrypt. The two sides must stay matched.
		xx.Append("<DL_Password>" & XML_Format(Config.DL_Pass) & "</DL_Password>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		xx.Append("<LowSearchPriority>" & XML_Format(Config.LowSearchPriority.ToString) & "</LowSearchPriority>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		' The VerboseLog tag holds Config.Verb_log. Loading it also copies the value into the
		' module-level VerboseLog flag.
		xx.Append("<VerboseLog>" & XML_Format(Config.Verb_log.ToString) & "</VerboseLog>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		' The AutoCue tag holds Config.Auto_Cue. The loader accepts only numeric text and
		' otherwise sets 0.
		xx.Append("<AutoCue>" & XML_Format(Config.Auto_Cue.ToString) & "</AutoCue>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		' SingerTextColor holds Screen2TxtColor. The value comes back as whatever text ToString
		' produced here, with no parsing on load.
		xx.Append("<SingerTextColor>" & XML_Format(Config.Screen2TxtColor.ToString) & "</SingerTextColor>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		xx.Append("<SingerAutoCapltalize>" & XML_Format(Config.AutoCapitalizeSinger.ToString) & "</SingerAutoCapltalize>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		xx.Append("<RotationListAutoSort>" & XML_Format(Config.RotationListAutoSort.ToString) & "</RotationListAutoSort>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		' RotationShowQueuedOnly is the tag for Config.Rotation_ShowQueuedOnly.
		xx.Append("<RotationShowQueuedOnly>" & XML_Format(Config.Rotation_ShowQueuedOnly.ToString) & "</RotationShowQueuedOnly>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		' The loader falls back to 100 when KaraokeVolume is not numeric.
		xx.Append("<KaraokeVolume>" & XML_Format(Config.KaraokeVolume.ToString) & "</KaraokeVolume>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		xx.Append("<DefaultSizeLock>" & XML_Format(Config.DefaultSizeLock.ToString) & "</DefaultSizeLock>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		xx.Append("<DoubleBuffering>" & XML_Format(Config.DoubleBuffering.ToString) & "</DoubleBuffering>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		xx.Append("<MasterTSVIncAllCloud>" & XML_Format(Config.MasterTSVIncAllCloud.ToString) & "</MasterTSVIncAllCloud>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		xx.Append("<RemotesAutoAccept>" & XML_Format(Config.RemotesAutoAccept.ToString) & "</RemotesAutoAccept>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		xx.Append("<RemotesAutoSetSingerInRotation>" & XML_Format(Config.RemotesAutoSetSingerInRotation.ToString) & "</RemotesAutoSetSingerInRotation>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		xx.Append("<RemotesAutoStartSongbookDB>" & XML_Format(Config.RemotesAutoStartSongbookDB.ToString) & "</RemotesAutoStartSongbookDB>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		xx.Append("<RemotesDisableRequestAlerts>" & XML_Format(Config.RemotesDisableRequestAlerts.ToString) & "</RemotesDisableRequestAlerts>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		xx.Append("<RemotesDisplayIncommingComms>" & XML_Format(Config.RemotesDisplayIncommingComms.ToString) & "</RemotesDisplayIncommingComms>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		xx.Append("<RemotesEnable_DisplayIncommingComms_Option>" & XML_Format(Config.RemotesEnable_DisplayIncommingComms_Option.ToString) & "</RemotesEnable_DisplayIncommingComms_Option>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		xx.Append("<RemotesShutdownClientOnExit>" & XML_Format(Config.RemotesShutdownClientOnExit.ToString) & "</RemotesShutdownClientOnExit>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		xx.Append("<Rotation_AlwaysPutSingersInRotationAtEnd>" & XML_Format(Config.Rotation_AlwaysPutSingersInRotationAtEnd.ToString) & "</Rotation_AlwaysPutSingersInRotationAtEnd>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		xx.Append("<SingerListEnabled>" & XML_Format(Config.SingerListEnabled.ToString) & "</SingerListEnabled>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		xx.Append("<TickerOverVideo>" & XML_Format(Config.TickerOverVideo.ToString) & "</TickerOverVideo>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		xx.Append("<UseLegacySearch>" & XML_Format(Config.UseLegacySearch.ToString) & "</UseLegacySearch>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		' This is a different setting from the VideoKeepAspectRatio element above. The two tags
		' map to two separate properties.
		xx.Append("<Video_KeepAspect>" & XML_Format(Config.Video_KeepAspect.ToString) & "</Video_KeepAspect>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		xx.Append("<Screen2BackgroundImage>" & XML_Format(Config.Screen2BackgroundImage.ToString) & "</Screen2BackgroundImage>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		' The ticker colours, like the background image path, are stored and restored as plain
		' text.
		xx.Append("<Screen2TickerRibbonColor>" & XML_Format(Config.Screen2TickerRibbonColor.ToString) & "</Screen2TickerRibbonColor>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		xx.Append("<Screen2TickerTxtColor>" & XML_Format(Config.Screen2TickerTxtColor.ToString) & "</Screen2TickerTxtColor>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		' AddSingerOptions and Video_Sync fall back to 0 on load when their text is not numeric.
		xx.Append("<AddSingerOptions>" & XML_Format(Config.AddSingerOptions.ToString) & "</AddSingerOptions>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		xx.Append("<Video_Sync>" & XML_Format(Config.Video_Sync.ToString) & "</Video_Sync>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		xx.Append("<BGMEndFadeDelayTime>" & XML_Format(Config.BGMEndFadeDelayTime.ToString) & "</BGMEndFadeDelayTime>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		xx.Append("<AutoKaraokeAtStartup>" & XML_Format(Config.AutoKaraokeAtStartup.ToString) & "</AutoKaraokeAtStartup>")
		xx.Append(vbCrLf)
		xx.Append(vbTab)
		' StartupShowOption is the last setting. The loader's matching case sets 0 for any text
		' that is not numeric.
		xx.Append("<StartupShowOption>" & XML_Format(Config.StartupShowOption.ToString) & "</StartupShowOption>")
		xx.Append(vbCrLf)
		' No line break follows the closing tag, so the file ends immediately after </ConfigData>.
		xx.Append("</ConfigData>")


		' Only the file operations are guarded. An exception from deleting, opening or writing
		' goes to the Catch, which shows a message and closes the file number.
		Try
			' FreeFile returns a file number not currently open, for use with the FileOpen family
			' below.
			FileNum = FreeFile()

			If FileName <> "" Then
				' Binary mode opens an existing file without truncating it. Deleting first stops a
				' shorter document from leaving bytes of the old one after the closing tag.
				If System.IO.File.Exists(FileName) Then
					Kill(FileName)
				End If
				' In Binary mode FilePut writes raw bytes. With no record number given, it writes
				' at the current position, which is the start of the newly created file.
				FileOpen(FileNum, FileName, OpenMode.Binary)
				' Encoding.UTF8.GetBytes emits no byte order mark, so the file starts directly
				' with the declaration. Passing False as ArrayIsDynamic makes FilePut write only
				' the array's bytes, with no size descriptor, so the file holds the XML text
				' alone.
				FilePut(FileNum, Encoding.UTF8.GetBytes(xx.ToString), , False)
				Dim fn() As Integer = {FileNum}
				' FileClose takes a ParamArray of file numbers. This one-element array closes only
				' the file opened above.
				FileClose(fn)
			End If

		Catch
			' If the failure comes after Kill, the old file is already gone. The next load then
			' finds no file and leaves Config as it was.
			FileName = MsgBox("Invalid File (Save kj.xml)", MsgBoxStyle.Critical Or _
		   MsgBoxStyle.OkCancel, "Error")
			Dim fn() As Integer = {FileNum}
			' Closing here as well means that a failure after FileOpen does not leave the file
			' number open.
			FileClose(fn)
		End Try
	End Sub

	''' <summary>
	''' Reads KJ.xml, if present, into Config. An element absent from the file leaves the current
	''' Config value unchanged. The fallback values below apply only when an element is present but
	''' its text is not valid.
	''' </summary>
	Public Sub GetConfigXMLData()
		Dim FileName As String = GetUserPath.UserPath & "\KJ.xml"
		' When there is no file, the sub does nothing. Every Config value, Skin and VerboseLog
		' keep what they held before the call, so any defaults must already be in place.
		If System.IO.File.Exists(FileName) Then
			Dim fileReader As String
			' ReadAllText honours a byte order mark if there is one and otherwise decodes as
			' UTF-8, which matches the bytes the save writes.
			fileReader = System.IO.File.ReadAllText(FileName)
			Dim NodeValue As String
			Dim NodeType As String
			Dim NodeName As String
			Dim NodeDepth As String

			' The whole file text is parsed from a string with the Element fragment setting.
			Dim sr As New System.Xml.XmlTextReader(fileReader, XmlNodeType.Element, Nothing)
			' With no resolver, the reader does not fetch external resources referenced by the
			' document.
			sr.XmlResolver = Nothing
			' A malformed document makes Read or ReadString throw. Nothing in this sub catches
			' that, so the exception reaches the caller, and settings assigned before the bad node
			' keep their new values.
			Do While sr.Read
				NodeType = sr.NodeType
				' ReadString returns the element's text with entities already unescaped, and it
				' moves the reader forward.
				NodeValue = sr.ReadString
				' Name is taken after ReadString has moved the reader, so it is the name of the
				' node the reader stopped on. That is normally the element's own end tag, which
				' carries the same name.
				NodeName = sr.Name
				NodeDepth = sr.Depth

				' Names not listed, such as ConfigData and comment nodes, match no case and change
				' nothing, so extra tags in the file are ignored. ReadString stops at the next
				' start tag after whitespace, so an element can be matched twice: first with the
				' blank text before it, then with its own text. The second match wins. A flag may
				' briefly take its fallback value before its saved one, and every case has to
				' accept blank input.
				Select Case NodeName
					Case "Code"
						' The Try swallows any exception from Trim or Decrypt, so one bad Code
						' value does not stop the later elements from loading.
						Try
							Dim version As String = NodeValue.Trim()
							' Values of three characters or fewer are skipped, so an empty element
							' leaves Code as it was. A Decrypt failure is swallowed by the Catch
							' with the same result. A decrypted value that is not numeric is
							' stored as "0".
							If version.Length > 3 Then
								Dim out As String = Encription.Decrypt(version)
								' For example, if Decrypt returns "12345", that value is stored.
								' If it returns "12a45", IsNumeric fails and Code becomes "0".
								If IsNumeric(out) Then
									Config.Code = out
								Else
									Config.Code = "0"
								End If
							End If
						Catch
						End Try


					Case "UseFilename"
						' This exact "True" or "False" check guards the implicit string-to-Boolean
						' conversion on assignment, and the same pattern repeats for every flag
						' below. Any other text, including "true", gives the listed default.
						If NodeValue = "True" Or NodeValue = "False" Then
							Config.UseFilename = NodeValue
						Else
							Config.UseFilename = False
						End If

					Case "LibPath"
						Config.LibPath = NodeValue

					Case "Licence"
						' This case has no Try, so an exception from Decrypt leaves the sub, and
						' the elements after Licence are not read.
						Dim version As String = NodeValue.Trim()
						' The same length rule as Code applies, but the decrypted text is stored
						' without a numeric check.
						If version.Length > 3 Then
							Config.Licence = Encription.Decrypt(version)
						End If

					Case "User"
						' User is restored as read, with no validation.
						Config.User = NodeValue

					Case "DeckSelected"
						' IsNumeric accepts decimals, and CInt rounds half to even. For example,
						' "1.5" becomes 2 and "2.5" becomes 2.
						If IsNumeric(NodeValue) Then
							Config.DeckSellected = CInt(NodeValue)
						Else
							' DeckSellected falls back to 1 when the text is not numeric, for
							' example when it is blank.
							Config.DeckSellected = 1
						End If

					Case "RemoveSinger"
						If NodeValue = "True" Or NodeValue = "False" Then
							Config.RemoveSinger = NodeValue
						Else
							Config.RemoveSinger = False
						End If

					Case "FontSize"
						If IsNumeric(NodeValue) Then
							' A stored "10.5" loads as 10, because CInt rounds half to even.
							Config.FontSize = CInt(NodeValue)
						Else
							Config.FontSize = 10
						End If

					Case "FontBold"
						If NodeValue = "True" Or NodeValue = "False" Then
							Config.FontBold = NodeValue
						Else
							Config.FontBold = False
						End If

					Case "LastCase"
						' The saved value is ignored, so LastCase always starts empty after a
						' load.
						Config.LastCase = ""
					Case "RemoteCase"
						' RemoteCase is copied as read, with no validation.
						Config.RemoteCase = NodeValue
					Case "RemotePort"
						If IsNumeric(NodeValue) Then
							' The value is assigned as the text read. For example, "6000.5" passes
							' IsNumeric and is assigned as that string.
							Config.RemotePort = NodeValue
						Else
							' RemotePort, Key_Mode and AudioBufferSize fall back to string
							' literals ("6000", "2", "500"), not numbers.
							Config.RemotePort = "6000"
						End If
					Case "RemoteEnable"
						If NodeValue = "True" Or NodeValue = "False" Then
							Config.RemoteEnabled = NodeValue
						Else
							Config.RemoteEnabled = False
						End If
					Case "KeyMode"
						If IsNumeric(NodeValue) Then
							Config.Key_Mode = NodeValue
						Else
							Config.Key_Mode = "2"
						End If
					Case "TickerMsg"
						' The ticker message text goes into TickerBtm unchanged, including any
						' characters the parser unescaped.
						Config.TickerBtm = NodeValue
					Case "TickerEnable"
						If NodeValue = "True" Or NodeValue = "False" Then
							Config.TickerEnable = NodeValue
						Else
							Config.TickerEnable = False
						End If

					Case "FixedBend"
						If NodeValue = "True" Or NodeValue = "False" Then
							Config.FixedBend = NodeValue
						Else
							Config.FixedBend = False
						End If


						'Change1.0.0.1
					Case "AutoFade"
						If NodeValue = "True" Or NodeValue = "False" Then
							Config.AutoFade = NodeValue
						Else
							Config.AutoFade = False
						End If

					Case "FadeLevel"
						If IsNumeric(NodeValue) Then
							Config.FadeLevel = NodeValue
						Else
							' For example, "70" loads as 70, while "abc" or blank text gives 85.
							Config.FadeLevel = 85
						End If

					Case "ToolTips"
						If NodeValue = "True" Or NodeValue = "False" Then
							Config.ToolTip = NodeValue
						Else
							Config.ToolTip = False
						End If

					Case "HideCaseWhenLoading"
						If NodeValue = "True" Or NodeValue = "False" Then
							Config.HideCaseWhenLoading = NodeValue
						Else
							Config.HideCaseWhenLoading = False
						End If

					Case "MaxSingersOnScreen"

						If IsNumeric(NodeValue) Then
							Config.MaxSingers = NodeValue
						Else
							' Text that is not numeric, including blank text, gives 6 singers.
							Config.MaxSingers = 6
						End If

					Case "ShowSongNameOnScreen"
						If NodeValue = "True" Or NodeValue = "False" Then
							Config.ShowTrack = NodeValue
						Else
							Config.ShowTrack = False
						End If

					Case "Mode"
						If IsNumeric(NodeValue) Then
							Config.Mode = NodeValue
						Else
							' Mode falls back to 0.
							Config.Mode = 0
						End If

					Case "Version"
						' Version is copied as text without any check.
						Config.Version = NodeValue

					Case "PauseOnLoadSinger"
						If NodeValue = "True" Or NodeValue = "False" Then
							Config.PauseOnLoadSinger = NodeValue
						Else
							Config.PauseOnLoadSinger = False
						End If

						'ShowGraphicsOnPause
					Case "ShowGraphiceOnPause"
						If NodeValue = "True" Or NodeValue = "False" Then
							Config.ShowGraphicsOnPause = NodeValue
						Else
							Config.ShowGraphicsOnPause = False
						End If

					Case "RunHighPriority"
						If NodeValue = "True" Or NodeValue = "False" Then
							Config.RunHighPrioty = NodeValue
						Else
							Config.RunHighPrioty = False
						End If

					Case "SwapScreen"
						If NodeValue = "True" Or NodeValue = "False" Then
							Config.SwapScreen = NodeValue
						Else
							Config.SwapScreen = False
						End If

					Case "OpenScreen2InWindow"
						If NodeValue = "True" Or NodeValue = "False" Then
							Config.Screen2InWindow = NodeValue
						Else
							Config.Screen2InWindow = False
						End If

					Case "MenuColor"
						If IsNumeric(NodeValue) Then
							Config.MenuColour = NodeValue
						Else
							' MenuColour falls back to 0.
							Config.MenuColour = 0
						End If

					Case "DisableLoadWarning"
						If NodeValue = "True" Or NodeValue = "False" Then
							Config.DisableLoadWarning = NodeValue
						Else
							Config.DisableLoadWarning = False
						End If

					Case "AutoHideDjApp"
						If NodeValue = "True" Or NodeValue = "False" Then
							Config.AutohideDjApp = NodeValue
						Else
							Config.AutohideDjApp = False
						End If

					Case "AutoPlayDwellTime"
						' There is no else branch here, so a non-numeric value keeps the current
						' dwell time instead of resetting it.
						If IsNumeric(NodeValue) Then
							Config.AutoPlayDwellTime = NodeValue
						End If

					Case "AutoPlayAutoStart"
						If NodeValue = "True" Or NodeValue = "False" Then
							Config.AutoPlayAutoStart = NodeValue
						Else
							Config.AutoPlayAutoStart = False
						End If

					Case "AudioMono"
						If NodeValue = "True" Or NodeValue = "False" Then
							Config.AudioMono = NodeValue
						Else
							Config.AudioMono = False
						End If

					Case "AudioDevice_A"
						' Device names are restored exactly as read, so a device renamed on the
						' system no longer matches the stored text.
						Config.AudioDevice_A = NodeValue

					Case "AudioDevice_B"
						Config.AudioDevice_B = NodeValue

					Case "AudioSpeakers_A"
						If IsNumeric(NodeValue) Then
							Config.AudioSpeakers_A = NodeValue
						Else
							' Each speaker setting falls back to 0 on its own.
							Config.AudioSpeakers_A = 0
						End If

					Case "AudioSpeakers_B"
						If IsNumeric(NodeValue) Then
							Config.AudioSpeakers_B = NodeValue
						Else
							Config.AudioSpeakers_B = 0
						End If

					Case "AudioBufferSize"
						If IsNumeric(NodeValue) Then
							Config.AudioBufferSize = NodeValue
						Else
							Config.AudioBufferSize = "500"
						End If

					Case "Audio_BM_PlayerEndCut"
						If NodeValue = "True" Or NodeValue = "False" Then
							Config.BM_PlayerEndCut = NodeValue
						Else
							Config.BM_PlayerEndCut = False
						End If

					Case "MeterLowRefresh"
						If NodeValue = "True" Or NodeValue = "False" Then
							Config.Meter_Low_Refresh = NodeValue
						Else
							Config.Meter_Low_Refresh = False
						End If


					Case "PlayerProgessMode"
						If NodeValue = "True" Or NodeValue = "False" Then
							Config.PlayerProgressMode = NodeValue
						Else
							Config.PlayerProgressMode = False
						End If

					Case "VideoKeepAspectRatio"
						If NodeValue = "True" Or NodeValue = "False" Then
							Config.KeepAspect = NodeValue
						Else
							Config.KeepAspect = False
						End If


					Case "AutoCue"
						If IsNumeric(NodeValue) Then
							Config.Auto_Cue = NodeValue
						Else
							' Auto_Cue falls back to 0 when the text is not numeric.
							Config.Auto_Cue = 0
						End If

					Case "EndSilenceDetectionTime"
						If IsNumeric(NodeValue) Then
							Config.EndSilenceDetectionTime = NodeValue
						Else
							' EndSilenceDetectionTime falls back to 20.
							Config.EndSilenceDetectionTime = 20
						End If

					Case "FixedRotationMode"
						If NodeValue = "True" Or NodeValue = "False" Then
							Config.FixedRotationMode = NodeValue
						Else

							Config.FixedRotationMode = False
						End If

					Case "BGMAutoPause"
						If NodeValue = "True" Or NodeValue = "False" Then
							Config.BGMAutoPause = NodeValue
						Else
							Config.BGMAutoPause = False
						End If
					Case "BGMLoadNextTrackOnPause"
						If NodeValue = "True" Or NodeValue = "False" Then
							Config.BGMLoadNextTrackOnPause = NodeValue
						Else
							Config.BGMLoadNextTrackOnPause = False
						End If
					Case "BGMEndFadeSilenceDetectorLevel"
						If IsNumeric(NodeValue) Then
							Config.BGMEndFadeSilenceDetectorLevel = NodeValue
						Else
							' The silence detector level falls back to 5.
							Config.BGMEndFadeSilenceDetectorLevel = 5
						End If
					Case "BGMPreFadeTime"
						If IsNumeric(NodeValue) Then
							Config.BGMPreFadeTime = NodeValue
						Else
							' BGMPreFadeTime falls back to 0.
							Config.BGMPreFadeTime = 0
						End If

					Case "LockerEnable"
						If NodeValue = "True" Or NodeValue = "False" Then
							Config.LockerEnable = NodeValue
						Else
							' The Locker and Select-A-Track Enable and SearchStore flags fall back
							' to True. Most other flags fall back to False.
							Config.LockerEnable = True
						End If
					Case "LockerPath"
						' LockerPath is copied as read, with no check that the path exists.
						Config.LockerPath = NodeValue
					Case "LockerSearchStore"
						If NodeValue = "True" Or NodeValue = "False" Then
							Config.LockerSearchStore = NodeValue
						Else
							Config.LockerSearchStore = True
						End If
					Case "LockerAskBeforeStoreUpdate"
						If NodeValue = "True" Or NodeValue = "False" Then
							Config.LockerAskBeforeUpdatingStore = NodeValue
						Else
							' Unlike LockerEnable and LockerSearchStore, this flag falls back to
							' False.
							Config.LockerAskBeforeUpdatingStore = False
						End If
					Case "LockerHideCase"
						If NodeValue = "True" Or NodeValue = "False" Then
							Config.LockerHideCase = NodeValue
						Else
							Config.LockerHideCase = False
						End If


					Case "Select-A-TrackEnable"
						If NodeValue = "True" Or NodeValue = "False" Then
							Config.Select_A_TrackEnable = NodeValue
						Else
							Config.Select_A_TrackEnable = True
						End If
					Case "Select-A-TrackSavePath"
						' The save path is copied unchanged.
						Config.Select_A_TrackSavePath = NodeValue
					Case "Select-A-TrackSearchStore"
						If NodeValue = "True" Or NodeValue = "False" Then
							Config.Select_A_TrackSearchStore = NodeValue
						Else
							Config.Select_A_TrackSearchStore = True
						End If
					Case "Select-A-TrackAskBeforeStoreUpdate"
						If NodeValue = "True" Or NodeValue = "False" Then
							Config.Select_A_TrackAskBeforeUpdatingStore = NodeValue
						Else
							Config.Select_A_TrackAskBeforeUpdatingStore = False
						End If
					Case "Select-A-TrackHideCase"
						If NodeValue = "True" Or NodeValue = "False" Then
							Config.Select_A_TrackHideCase = NodeValue
						Else
							Config.Select_A_TrackHideCase = False
						End If


					Case "SearchAllWords"
						Try
							' Invalid text gives False. True is set only if the assignment itself
							' throws.
							If NodeValue = "True" Or NodeValue = "False" Then
								Config.SearchAllWords = NodeValue
							Else
								Config.SearchAllWords = False
							End If
						Catch
							Config.SearchAllWords = True
						End Try

					Case "DisableAutomaticFileChecking"
						If NodeValue = "True" Or NodeValue = "False" Then
							Config.DisableAutomaticFileChecking = NodeValue
						Else
							Config.DisableAutomaticFileChecking = False
						End If

					Case "Skin"
						' Skin defaults to 1 when the value is not numeric.
						If IsNumeric(NodeValue) Then
							' Skin is assigned the text that IsNumeric accepted. Skin is not part
							' of Config.
							Skin = NodeValue
						Else
							Skin = 1
						End If

					Case "LowSearchPriority"
						If NodeValue = "True" Or NodeValue = "False" Then
							Config.LowSearchPriority = NodeValue
						Else
							Config.LowSearchPriority = False
						End If

					Case "DL_Password"
						Config.DL_Pass = NodeValue
					Case "VerboseLog"
						If NodeValue = "True" Or NodeValue = "False" Then
							Config.Verb_log = NodeValue
						Else
							Config.Verb_log = False
						End If
						' The module-level VerboseLog flag is kept equal to Config.Verb_log. It is
						' set only when this element is present.
						VerboseLog = Config.Verb_log
					Case "PerformerMode"
						If NodeValue = "True" Or NodeValue = "False" Then
							Config.PerformerMode = NodeValue
						Else
							Config.PerformerMode = False
						End If
					Case "SingerTextColor"
						' ToString on a String returns the same text, so this is a plain copy.
						Config.Screen2TxtColor = NodeValue.ToString
					Case "SingerAutoCapltalize"
						If NodeValue = "True" Or NodeValue = "False" Then
							Config.AutoCapitalizeSinger = NodeValue
						Else
							Config.AutoCapitalizeSinger = False
						End If

					Case "RotationListAutoSort"
						If NodeValue = "True" Or NodeValue = "False" Then
							Config.RotationListAutoSort = NodeValue
						Else
							Config.RotationListAutoSort = False
						End If
					Case "RotationShowQueuedOnly"
						If NodeValue = "True" Or NodeValue = "False" Then
							Config.Rotation_ShowQueuedOnly = NodeValue
						Else
							Config.Rotation_ShowQueuedOnly = False
						End If

					Case "KaraokeVolume"
						If IsNumeric(NodeValue) Then
							Config.KaraokeVolume = NodeValue
						Else
							' KaraokeVolume falls back to 100.
							Config.KaraokeVolume = 100
						End If


					Case "DefaultSizeLock"
						If NodeValue = "True" Or NodeValue = "False" Then
							Config.DefaultSizeLock = NodeValue
						Else
							Config.DefaultSizeLock = False
						End If

					Case "DoubleBuffering"
						If NodeValue = "True" Or NodeValue = "False" Then
							Config.DoubleBuffering = NodeValue
						Else
							Config.DoubleBuffering = False
						End If

					Case "MasterTSVIncAllCloud"
						If NodeValue = "True" Or NodeValue = "False" Then
							Config.MasterTSVIncAllCloud = NodeValue
						Else
							Config.MasterTSVIncAllCloud = False
						End If

					Case "RemotesAutoAccept"
						If NodeValue = "True" Or NodeValue = "False" Then
							Config.RemotesAutoAccept = NodeValue
						Else
							Config.RemotesAutoAccept = False
						End If

					Case "RemotesAutoSetSingerInRotation"
						If NodeValue = "True" Or NodeValue = "False" Then
							Config.RemotesAutoSetSingerInRotation = NodeValue
						Else
							Config.RemotesAutoSetSingerInRotation = False
						End If

					Case "RemotesAutoStartSongbookDB"
						If NodeValue = "True" Or NodeValue = "False" Then
							Config.RemotesAutoStartSongbookDB = NodeValue
						Else
							Config.RemotesAutoStartSongbookDB = False
						End If

					Case "RemotesDisableRequestAlerts"
						If NodeValue = "True" Or NodeValue = "False" Then
							Config.RemotesDisableRequestAlerts = NodeValue
						Else
							Config.RemotesDisableRequestAlerts = False
						End If

					Case "RemotesDisplayIncommingComms"
						If NodeValue = "True" Or NodeValue = "False" Then
							Config.RemotesDisplayIncommingComms = NodeValue
						Else
							Config.RemotesDisplayIncommingComms = False
						End If

					Case "RemotesEnable_DisplayIncommingComms_Option"
						If NodeValue = "True" Or NodeValue = "False" Then
							Config.RemotesEnable_DisplayIncommingComms_Option = NodeValue
						Else
							Config.RemotesEnable_DisplayIncommingComms_Option = False
						End If

					Case "RemotesShutdownClientOnExit"
						If NodeValue = "True" Or NodeValue = "False" Then
							Config.RemotesShutdownClientOnExit = NodeValue
						Else
							Config.RemotesShutdownClientOnExit = False
						End If

					Case "Rotation_AlwaysPutSingersInRotationAtEnd"
						If NodeValue = "True" Or NodeValue = "False" Then
							Config.Rotation_AlwaysPutSingersInRotationAtEnd = NodeValue
						Else
							Config.Rotation_AlwaysPutSingersInRotationAtEnd = False
						End If

					Case "SingerListEnabled"
						If NodeValue = "True" Or NodeValue = "False" Then
							Config.SingerListEnabled = NodeValue
						Else
							Config.SingerListEnabled = False
						End If

					Case "TickerOverVideo"
						If NodeValue = "True" Or NodeValue = "False" Then
							Config.TickerOverVideo = NodeValue
						Else
							Config.TickerOverVideo = False
						End If

					Case "UseLegacySearch"
						If NodeValue = "True" Or NodeValue = "False" Then
							Config.UseLegacySearch = NodeValue
						Else
							Config.UseLegacySearch = False
						End If

					Case "Video_KeepAspect"
						If NodeValue = "True" Or NodeValue = "False" Then
							Config.Video_KeepAspect = NodeValue
						Else
							Config.Video_KeepAspect = False
						End If

					Case "Screen2BackgroundImage"
						' The image path is copied as read.
						Config.Screen2BackgroundImage = NodeValue

					Case "Screen2TickerRibbonColor"
						Config.Screen2TickerRibbonColor = NodeValue

					Case "Screen2TickerTxtColor"
						Config.Screen2TickerTxtColor = NodeValue

					Case "AddSingerOptions"
						If IsNumeric(NodeValue) Then
							' AddSingerOptions falls back to 0.
							Config.AddSingerOptions = NodeValue
						Else
							Config.AddSingerOptions = 0
						End If

					Case "Video_Sync"
						If IsNumeric(NodeValue) Then
							Config.Video_Sync = NodeValue
						Else
							Config.Video_Sync = 0
						End If

					Case "BGMEndFadeDelayTime"
						If IsNumeric(NodeValue) Then
							Config.BGMEndFadeDelayTime = NodeValue
						Else
							Config.BGMEndFadeDelayTime = 0
						End If

					Case "AutoKaraokeAtStartup"
						If NodeValue = "True" Or NodeValue = "False" Then
							Config.AutoKaraokeAtStartup = NodeValue
						Else
							Config.AutoKaraokeAtStartup = False
						End If

					Case "StartupShowOption"
						If IsNumeric(NodeValue) Then
							Config.StartupShowOption = NodeValue
						Else
							' StartupShowOption falls back to 0.
							Config.StartupShowOption = 0
						End If

					' The name "xml" is matched so the declaration node, if the reader reports
					' one, falls into an empty case.
					Case "xml"

				End Select

			Loop
		End If


	End Sub

End Module
