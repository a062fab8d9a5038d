Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region "Change Program Colours"

''' <summary>
''' Recolours the text of the context menus and drop-down menus on this form to the theme stored in
''' ModData.Config.MenuColour. The values 0 to 8 each select one colour, and any other value is
''' painted orange. Only ForeColor is changed here; back colours and the renderer are left as they
''' are. Each call overwrites the colour from the previous call, so it can be called again whenever
''' the setting changes. Windows Forms controls must be touched from the thread that created them,
''' so this needs to run on the UI thread.
''' </summary>
Public Sub SetMenuColour()
        ' This is only assigned in Case 8. The other branches use named Color values directly and
        ' leave it unused.
        Dim MyColour As Color

        ' The Case arms are tested by value, not by position. Case 4 coming before Case 0 makes no
        ' difference. A new theme needs its own number here and a full copy of the menu list
        ' below. Otherwise it falls into Case Else and is reset to 0.
        Select Case ModData.Config.MenuColour

            ' Case 4 is blue. The menus listed in this branch are repeated in the same order in
            ' every other branch. Any change to the list here has to be made in all ten branches.
            Case 4 'Blue

                ' Items holds only the top-level entries of the strip. A submenu under one of
                ' those entries is not reached by this loop and needs its own loop, as below. With
                ' an empty strip the range is 0 To -1 and the loop body does not run. Separators
                ' are included in Items, and setting their ForeColor does no harm.
                For i As Integer = 0 To ContextMenuStrip1.Items.Count - 1
                    ' Items(i) is zero-based, so a strip with three entries is painted at indices
                    ' 0, 1 and 2. Visual Basic works out the end value Count - 1 once, when the
                    ' loop starts, so the range stays fixed for the whole loop. Nothing in this
                    ' method adds or removes entries, so every entry that exists at the start gets
                    ' the colour.
                    ContextMenuStrip1.Items(i).ForeColor = Color.Blue
                Next

                ' Each strip has its own loop, and each loop reads only its own Count. If
                ' ContextMenuStrip2 is empty, only this loop is skipped and the strips before and
                ' after it are still painted. The same holds for every loop in this method.
                For i As Integer = 0 To ContextMenuStrip2.Items.Count - 1
                    ContextMenuStrip2.Items(i).ForeColor = Color.Blue
                Next

                ' Only the top level of ContextMenuStrip3 is coloured here. If one of its entries
                ' opens a submenu, the entries of that submenu change only if that parent is named
                ' in a DropDownItems loop somewhere in this branch.
                For i As Integer = 0 To ContextMenuStrip3.Items.Count - 1
                    ContextMenuStrip3.Items(i).ForeColor = Color.Blue
                Next

                ' ContextMenuStrip4 is the last of the four numbered strips. All four get the same
                ' colour, so they always match each other after the method returns.
                For i As Integer = 0 To ContextMenuStrip4.Items.Count - 1
                    ContextMenuStrip4.Items(i).ForeColor = Color.Blue
                Next

                ' cmsBackgroundMusic is walked through Items, the collection a whole strip
                ' exposes. The three cmsBackgroundMusic-prefixed names further down are walked
                ' through DropDownItems instead, so the shared prefix does not mean they are the
                ' same kind of object. Each is painted by its own loop.
                For i As Integer = 0 To cmsBackgroundMusic.Items.Count - 1
                    cmsBackgroundMusic.Items(i).ForeColor = Color.Blue
                Next

                ' DropDownItems holds only the direct children of this menu item. The item itself
                ' keeps its own colour unless it is also in a parent collection that is looped
                ' over. Grandchildren are not reached unless their own parent is looped
                ' separately.
                For i As Integer = 0 To ImportTracksToolStripMenuItem.DropDownItems.Count - 1
                    ' The import menu's children take the branch colour here. Its own caption
                    ' keeps whatever colour it had unless a parent collection looped in this
                    ' method contains it.
                    ImportTracksToolStripMenuItem.DropDownItems(i).ForeColor = Color.Blue
                Next

                For i As Integer = 0 To EditTrackToolStripMenuItem.DropDownItems.Count - 1
                    ' This loop reaches only the first level of children under
                    ' EditTrackToolStripMenuItem. A change to the depth of that menu calls for an
                    ' extra loop in all nine numbered branches and in Case Else.
                    EditTrackToolStripMenuItem.DropDownItems(i).ForeColor = Color.Blue
                Next

                For i As Integer = 0 To ToolStripMenuItem2.DropDownItems.Count - 1
                    ' ToolStripMenuItem2 is recoloured only through its DropDownItems. If it is
                    ' replaced or renamed, this line and its copy in each of the other nine
                    ' branches all have to follow, or the build will fail on the missing name.
                    ToolStripMenuItem2.DropDownItems(i).ForeColor = Color.Blue
                Next

                For i As Integer = 0 To ShowHideColumnsToolStripMenuItem.DropDownItems.Count - 1
                    ' The column visibility submenu gets the theme colour for its entries. The
                    ' entries are recoloured whether or not each is currently checked, because the
                    ' loop does not look at any other property.
                    ShowHideColumnsToolStripMenuItem.DropDownItems(i).ForeColor = Color.Blue
                Next

                For i As Integer = 0 To cmsBackgroundMusicAdd.DropDownItems.Count - 1
                    ' cmsBackgroundMusicAdd is accessed through DropDownItems, so it is an item
                    ' that owns a drop-down and not a strip. Only its children are painted here;
                    ' its own text colour comes from whatever collection holds it.
                    cmsBackgroundMusicAdd.DropDownItems(i).ForeColor = Color.Blue
                Next

                For i As Integer = 0 To cmsBackgroundMusicEdit.DropDownItems.Count - 1
                    ' This is the same one-level walk for cmsBackgroundMusicEdit. If it has no
                    ' children, Count is 0, the range is 0 To -1 and nothing happens.
                    cmsBackgroundMusicEdit.DropDownItems(i).ForeColor = Color.Blue
                Next

                For i As Integer = 0 To cmsBackgroundMusicShowHide.DropDownItems.Count - 1
                    ' This loop covers the children of cmsBackgroundMusicShowHide. It is the last
                    ' of the three background-music drop-downs that every branch touches in the
                    ' same order.
                    cmsBackgroundMusicShowHide.DropDownItems(i).ForeColor = Color.Blue
                Next

                ' This is a context menu strip, so Items is looped over. Submenus under its
                ' entries need their own loops, such as mnuTextSize below.
                For i As Integer = 0 To cmsConfig.Items.Count - 1
                    ' Every top-level entry of cmsConfig gets the colour, including the item that
                    ' holds mnuTextSize, if that is where it sits. The entries inside that submenu
                    ' are reached only by the loop that follows.
                    cmsConfig.Items(i).ForeColor = Color.Blue
                Next

                For i As Integer = 0 To mnuTextSize.DropDownItems.Count - 1
                    ' The children of mnuTextSize are painted here. If cmsConfig contains further
                    ' submenus, those are covered only where this method names them.
                    mnuTextSize.DropDownItems(i).ForeColor = Color.Blue
                Next

                For i As Integer = 0 To VideoToolStripMenuItem.DropDownItems.Count - 1
                    ' The children of VideoToolStripMenuItem take the branch colour. Like the
                    ' other DropDownItems loops, this one stops at the first level.
                    VideoToolStripMenuItem.DropDownItems(i).ForeColor = Color.Blue
                Next

                For i As Integer = 0 To mnuSwap.DropDownItems.Count - 1
                    ' The children of mnuSwap are painted. The ForeColor of mnuSwap itself is not
                    ' touched here.
                    mnuSwap.DropDownItems(i).ForeColor = Color.Blue
                Next

                ' These items are set one at a time instead of through a loop over a parent. Only
                ' the named item changes; any children in its own DropDownItems keep their current
                ' colour.
                mnuSearchFilename.ForeColor = Color.Blue
                ' Unlike the loops, these assignments name single items, so each line paints
                ' exactly one entry. The order among the seven lines has no effect, because none
                ' of them reads another's colour.
                mnuSearchGenre.ForeColor = Color.Blue
                ' mnuSearchDiskID is coloured alone. If it is removed from the designer, this line
                ' and its copy in every other branch stop the build until they are deleted.
                mnuSearchDiskID.ForeColor = Color.Blue
                ' mnuSearchArtist takes the same colour as the other search entries in this group.
                mnuSearchArtist.ForeColor = Color.Blue
                ' mnuSearchTitle is painted directly. Its siblings in the same menu are painted
                ' only if they are listed here by name.
                mnuSearchTitle.ForeColor = Color.Blue
                ' mnuAutoKaraokeRun gets the theme colour here. mnuRunAutoKaraokeAtStartup is
                ' handled after End Select, not in this list.
                mnuAutoKaraokeRun.ForeColor = Color.Blue
                ' mnuTimer is the last single item in this group. The loops that follow go back to
                ' walking collections.
                mnuTimer.ForeColor = Color.Blue

                For i As Integer = 0 To mnuAutoCue.DropDownItems.Count - 1
                    ' The children of mnuAutoCue are painted one level deep. Its own caption is
                    ' left as it is.
                    mnuAutoCue.DropDownItems(i).ForeColor = Color.Blue
                Next

                For i As Integer = 0 To DJAppDeckSelectMenuItem.DropDownItems.Count - 1
                    ' The children of DJAppDeckSelectMenuItem take the theme colour. The number of
                    ' entries does not matter to the loop, because the range comes from Count at
                    ' run time.
                    DJAppDeckSelectMenuItem.DropDownItems(i).ForeColor = Color.Blue
                Next

                ' This is a top-level context menu strip, so Items is looped over instead of
                ' DropDownItems.
                For i As Integer = 0 To cmsAddTracks.Items.Count - 1
                    ' The whole top level of cmsAddTracks is painted. If the strip has no entries,
                    ' the loop ends at once and nothing else is affected.
                    cmsAddTracks.Items(i).ForeColor = Color.Blue
                Next

                For i As Integer = 0 To MnuEndSilenceDetectionTime.DropDownItems.Count - 1
                    ' Visual Basic identifiers ignore case, so the capital M in
                    ' MnuEndSilenceDetectionTime makes no difference to how the name resolves. Its
                    ' children are coloured like any other drop-down here.
                    MnuEndSilenceDetectionTime.DropDownItems(i).ForeColor = Color.Blue
                Next

                ' This single item is recoloured on its own and not through a loop. Its siblings
                ' are not changed by this line.
                mnuBgmAutoPauseEnabled.ForeColor = Color.Blue

                For i As Integer = 0 To mnuFileChecking.DropDownItems.Count - 1
                    ' Each child of mnuFileChecking takes the branch colour. Checked and unchecked
                    ' entries are treated the same.
                    mnuFileChecking.DropDownItems(i).ForeColor = Color.Blue
                Next

                For i As Integer = 0 To mnuSkins.DropDownItems.Count - 1
                    ' The children of mnuSkins are recoloured. This changes only menu text, not
                    ' any other part of the form.
                    mnuSkins.DropDownItems(i).ForeColor = Color.Blue
                Next

                For i As Integer = 0 To mnuSelect_A_Track.DropDownItems.Count - 1
                    ' The children of mnuSelect_A_Track are painted. This is the last
                    ' DropDownItems loop before the cmsBGM step that closes the branch.
                    mnuSelect_A_Track.DropDownItems(i).ForeColor = Color.Blue
                Next

                ' cmsBGM.ForeColor is set first and then copied to each item. This order matters
                ' because the block after End Select reads cmsBGM.ForeColor as the chosen colour.
                ' Reversing the two steps would give the items the previous theme's colour.
                cmsBGM.ForeColor = Color.Blue
                ' The loop reads back the value just assigned to the strip. With Color.Blue
                ' assigned above, each iteration writes Color.Blue to Items(i).
                For i As Integer = 0 To cmsBGM.Items.Count - 1
                    ' This is the only loop in the branch that copies from a control instead of
                    ' naming a colour. That keeps cmsBGM's entries equal to the value that the
                    ' block after End Select also uses.
                    cmsBGM.Items(i).ForeColor = cmsBGM.ForeColor
                Next

            ' Case 1 is purple. This branch must recolour the same set of menus as every other
            ' branch, or switching themes leaves menus in the old colour.
            Case 1 'Purple

                ' Purple follows the same menu order as the blue branch, item for item. Keeping
                ' the order the same makes it easier to check that all branches match.
                For i As Integer = 0 To ContextMenuStrip1.Items.Count - 1
                    ContextMenuStrip1.Items(i).ForeColor = Color.Purple
                Next

                For i As Integer = 0 To ContextMenuStrip2.Items.Count - 1
                    ContextMenuStrip2.Items(i).ForeColor = Color.Purple
                Next

                For i As Integer = 0 To ContextMenuStrip3.Items.Count - 1
                    ContextMenuStrip3.Items(i).ForeColor = Color.Purple
                Next

                For i As Integer = 0 To ContextMenuStrip4.Items.Count - 1
                    ContextMenuStrip4.Items(i).ForeColor = Color.Purple
                Next

                For i As Integer = 0 To cmsBackgroundMusic.Items.Count - 1
                    cmsBackgroundMusic.Items(i).ForeColor = Color.Purple
                Next

                For i As Integer = 0 To ImportTracksToolStripMenuItem.DropDownItems.Count - 1
                    ImportTracksToolStripMenuItem.DropDownItems(i).ForeColor = Color.Purple
                Next

                For i As Integer = 0 To EditTrackToolStripMenuItem.DropDownItems.Count - 1
                    EditTrackToolStripMenuItem.DropDownItems(i).ForeColor = Color.Purple
                Next

                For i As Integer = 0 To ToolStripMenuItem2.DropDownItems.Count - 1
                    ToolStripMenuItem2.DropDownItems(i).ForeColor = Color.Purple
                Next

                For i As Integer = 0 To ShowHideColumnsToolStripMenuItem.DropDownItems.Count - 1
                    ShowHideColumnsToolStripMenuItem.DropDownItems(i).ForeColor = Color.Purple
                Next

                For i As Integer = 0 To cmsBackgroundMusicAdd.DropDownItems.Count - 1
                    cmsBackgroundMusicAdd.DropDownItems(i).ForeColor = Color.Purple
                Next

                For i As Integer = 0 To cmsBackgroundMusicEdit.DropDownItems.Count - 1
                    cmsBackgroundMusicEdit.DropDownItems(i).ForeColor = Color.Purple
                Next

                For i As Integer = 0 To cmsBackgroundMusicShowHide.DropDownItems.Count - 1
                    cmsBackgroundMusicShowHide.DropDownItems(i).ForeColor = Color.Purple
                Next

                For i As Integer = 0 To cmsConfig.Items.Count - 1
                    cmsConfig.Items(i).ForeColor = Color.Purple
                Next

                For i As Integer = 0 To mnuTextSize.DropDownItems.Count - 1
                    mnuTextSize.DropDownItems(i).ForeColor = Color.Purple
                Next

                For i As Integer = 0 To VideoToolStripMenuItem.DropDownItems.Count - 1
                    VideoToolStripMenuItem.DropDownItems(i).ForeColor = Color.Purple
                Next

                For i As Integer = 0 To mnuSwap.DropDownItems.Count - 1
                    mnuSwap.DropDownItems(i).ForeColor = Color.Purple
                Next

                ' This is the purple copy of the single-item group. Its seven names must match
                ' those in the blue branch exactly.
                mnuSearchFilename.ForeColor = Color.Purple
                mnuSearchGenre.ForeColor = Color.Purple
                mnuSearchDiskID.ForeColor = Color.Purple
                mnuSearchArtist.ForeColor = Color.Purple
                mnuSearchTitle.ForeColor = Color.Purple
                mnuAutoKaraokeRun.ForeColor = Color.Purple
                mnuTimer.ForeColor = Color.Purple

                For i As Integer = 0 To mnuAutoCue.DropDownItems.Count - 1
                    mnuAutoCue.DropDownItems(i).ForeColor = Color.Purple
                Next

                For i As Integer = 0 To DJAppDeckSelectMenuItem.DropDownItems.Count - 1
                    DJAppDeckSelectMenuItem.DropDownItems(i).ForeColor = Color.Purple
                Next

                For i As Integer = 0 To cmsAddTracks.Items.Count - 1
                    cmsAddTracks.Items(i).ForeColor = Color.Purple
                Next

                For i As Integer = 0 To MnuEndSilenceDetectionTime.DropDownItems.Count - 1
                    MnuEndSilenceDetectionTime.DropDownItems(i).ForeColor = Color.Purple
                Next

                ' mnuBgmAutoPauseEnabled is painted on its own in purple, the same way as in every
                ' other branch.
                mnuBgmAutoPauseEnabled.ForeColor = Color.Purple

                For i As Integer = 0 To mnuFileChecking.DropDownItems.Count - 1
                    mnuFileChecking.DropDownItems(i).ForeColor = Color.Purple
                Next

                For i As Integer = 0 To mnuSkins.DropDownItems.Count - 1
                    mnuSkins.DropDownItems(i).ForeColor = Color.Purple
                Next

                For i As Integer = 0 To mnuSelect_A_Track.DropDownItems.Count - 1
                    mnuSelect_A_Track.DropDownItems(i).ForeColor = Color.Purple
                Next

                ' This must be set in every branch, because the block after End Select copies
                ' cmsBGM.ForeColor to the remaining menus.
                cmsBGM.ForeColor = Color.Purple
                ' After cmsBGM.ForeColor is set to Color.Purple, each entry of cmsBGM is given
                ' that same Purple value.
                For i As Integer = 0 To cmsBGM.Items.Count - 1
                    cmsBGM.Items(i).ForeColor = cmsBGM.ForeColor
                Next

            ' Case 2 is pink. This branch must recolour the same set of menus as every other
            ' branch.
            Case 2 'Pink

                For i As Integer = 0 To ContextMenuStrip1.Items.Count - 1
                    ' Pink is a light shade. How readable it is depends on the menu back colour,
                    ' which this method does not change.
                    ContextMenuStrip1.Items(i).ForeColor = Color.Pink
                Next

                For i As Integer = 0 To ContextMenuStrip2.Items.Count - 1
                    ContextMenuStrip2.Items(i).ForeColor = Color.Pink
                Next

                For i As Integer = 0 To ContextMenuStrip3.Items.Count - 1
                    ContextMenuStrip3.Items(i).ForeColor = Color.Pink
                Next

                For i As Integer = 0 To ContextMenuStrip4.Items.Count - 1
                    ContextMenuStrip4.Items(i).ForeColor = Color.Pink
                Next

                For i As Integer = 0 To cmsBackgroundMusic.Items.Count - 1
                    cmsBackgroundMusic.Items(i).ForeColor = Color.Pink
                Next

                For i As Integer = 0 To ImportTracksToolStripMenuItem.DropDownItems.Count - 1
                    ImportTracksToolStripMenuItem.DropDownItems(i).ForeColor = Color.Pink
                Next

                For i As Integer = 0 To EditTrackToolStripMenuItem.DropDownItems.Count - 1
                    EditTrackToolStripMenuItem.DropDownItems(i).ForeColor = Color.Pink
                Next

                For i As Integer = 0 To ToolStripMenuItem2.DropDownItems.Count - 1
                    ToolStripMenuItem2.DropDownItems(i).ForeColor = Color.Pink
                Next

                For i As Integer = 0 To ShowHideColumnsToolStripMenuItem.DropDownItems.Count - 1
                    ShowHideColumnsToolStripMenuItem.DropDownItems(i).ForeColor = Color.Pink
                Next

                For i As Integer = 0 To cmsBackgroundMusicAdd.DropDownItems.Count - 1
                    cmsBackgroundMusicAdd.DropDownItems(i).ForeColor = Color.Pink
                Next

                For i As Integer = 0 To cmsBackgroundMusicEdit.DropDownItems.Count - 1
                    cmsBackgroundMusicEdit.DropDownItems(i).ForeColor = Color.Pink
                Next

                For i As Integer = 0 To cmsBackgroundMusicShowHide.DropDownItems.Count - 1
                    cmsBackgroundMusicShowHide.DropDownItems(i).ForeColor = Color.Pink
                Next

                For i As Integer = 0 To cmsConfig.Items.Count - 1
                    cmsConfig.Items(i).ForeColor = Color.Pink
                Next

                For i As Integer = 0 To mnuTextSize.DropDownItems.Count - 1
                    mnuTextSize.DropDownItems(i).ForeColor = Color.Pink
                Next

                For i As Integer = 0 To VideoToolStripMenuItem.DropDownItems.Count - 1
                    VideoToolStripMenuItem.DropDownItems(i).ForeColor = Color.Pink
                Next

                For i As Integer = 0 To mnuSwap.DropDownItems.Count - 1
                    mnuSwap.DropDownItems(i).ForeColor = Color.Pink
                Next

                ' This is the pink copy of the single-item group, with the same seven names and
                ' the same order.
                mnuSearchFilename.ForeColor = Color.Pink
                mnuSearchGenre.ForeColor = Color.Pink
                mnuSearchDiskID.ForeColor = Color.Pink
                mnuSearchArtist.ForeColor = Color.Pink
                mnuSearchTitle.ForeColor = Color.Pink
                mnuAutoKaraokeRun.ForeColor = Color.Pink
                mnuTimer.ForeColor = Color.Pink

                For i As Integer = 0 To mnuAutoCue.DropDownItems.Count - 1
                    mnuAutoCue.DropDownItems(i).ForeColor = Color.Pink
                Next

                For i As Integer = 0 To DJAppDeckSelectMenuItem.DropDownItems.Count - 1
                    DJAppDeckSelectMenuItem.DropDownItems(i).ForeColor = Color.Pink
                Next

                For i As Integer = 0 To cmsAddTracks.Items.Count - 1
                    cmsAddTracks.Items(i).ForeColor = Color.Pink
                Next

                For i As Integer = 0 To MnuEndSilenceDetectionTime.DropDownItems.Count - 1
                    MnuEndSilenceDetectionTime.DropDownItems(i).ForeColor = Color.Pink
                Next

                mnuBgmAutoPauseEnabled.ForeColor = Color.Pink

                For i As Integer = 0 To mnuFileChecking.DropDownItems.Count - 1
                    mnuFileChecking.DropDownItems(i).ForeColor = Color.Pink
                Next

                For i As Integer = 0 To mnuSkins.DropDownItems.Count - 1
                    mnuSkins.DropDownItems(i).ForeColor = Color.Pink
                Next

                For i As Integer = 0 To mnuSelect_A_Track.DropDownItems.Count - 1
                    mnuSelect_A_Track.DropDownItems(i).ForeColor = Color.Pink
                Next

                ' As in the other branches, cmsBGM.ForeColor carries the theme colour to the block
                ' after End Select. It has to be assigned before that block runs.
                cmsBGM.ForeColor = Color.Pink
                ' Each entry of cmsBGM gets Color.Pink, read back from the strip that was assigned
                ' just above.
                For i As Integer = 0 To cmsBGM.Items.Count - 1
                    cmsBGM.Items(i).ForeColor = cmsBGM.ForeColor
                Next

            ' Case 3 is red. This branch must recolour the same set of menus as every other
            ' branch.
            Case 3 'Red

                For i As Integer = 0 To ContextMenuStrip1.Items.Count - 1
                    ' The red branch follows the same sequence of strips and drop-downs, each
                    ' painted Color.Red.
                    ContextMenuStrip1.Items(i).ForeColor = Color.Red
                Next

                For i As Integer = 0 To ContextMenuStrip2.Items.Count - 1
                    ContextMenuStrip2.Items(i).ForeColor = Color.Red
                Next

                For i As Integer = 0 To ContextMenuStrip3.Items.Count - 1
                    ContextMenuStrip3.Items(i).ForeColor = Color.Red
                Next

                For i As Integer = 0 To ContextMenuStrip4.Items.Count - 1
                    ContextMenuStrip4.Items(i).ForeColor = Color.Red
                Next

                For i As Integer = 0 To cmsBackgroundMusic.Items.Count - 1
                    cmsBackgroundMusic.Items(i).ForeColor = Color.Red
                Next

                For i As Integer = 0 To ImportTracksToolStripMenuItem.DropDownItems.Count - 1
                    ImportTracksToolStripMenuItem.DropDownItems(i).ForeColor = Color.Red
                Next

                For i As Integer = 0 To EditTrackToolStripMenuItem.DropDownItems.Count - 1
                    EditTrackToolStripMenuItem.DropDownItems(i).ForeColor = Color.Red
                Next

                For i As Integer = 0 To ToolStripMenuItem2.DropDownItems.Count - 1
                    ToolStripMenuItem2.DropDownItems(i).ForeColor = Color.Red
                Next

                For i As Integer = 0 To ShowHideColumnsToolStripMenuItem.DropDownItems.Count - 1
                    ShowHideColumnsToolStripMenuItem.DropDownItems(i).ForeColor = Color.Red
                Next

                For i As Integer = 0 To cmsBackgroundMusicAdd.DropDownItems.Count - 1
                    cmsBackgroundMusicAdd.DropDownItems(i).ForeColor = Color.Red
                Next

                For i As Integer = 0 To cmsBackgroundMusicEdit.DropDownItems.Count - 1
                    cmsBackgroundMusicEdit.DropDownItems(i).ForeColor = Color.Red
                Next

                For i As Integer = 0 To cmsBackgroundMusicShowHide.DropDownItems.Count - 1
                    cmsBackgroundMusicShowHide.DropDownItems(i).ForeColor = Color.Red
                Next

                For i As Integer = 0 To cmsConfig.Items.Count - 1
                    cmsConfig.Items(i).ForeColor = Color.Red
                Next

                For i As Integer = 0 To mnuTextSize.DropDownItems.Count - 1
                    mnuTextSize.DropDownItems(i).ForeColor = Color.Red
                Next

                For i As Integer = 0 To VideoToolStripMenuItem.DropDownItems.Count - 1
                    VideoToolStripMenuItem.DropDownItems(i).ForeColor = Color.Red
                Next

                For i As Integer = 0 To mnuSwap.DropDownItems.Count - 1
                    mnuSwap.DropDownItems(i).ForeColor = Color.Red
                Next

                ' Here the seven single items are set to red. If this list differs from another
                ' branch's list, an item keeps the previous theme's colour after a theme switch.
                mnuSearchFilename.ForeColor = Color.Red
                mnuSearchGenre.ForeColor = Color.Red
                mnuSearchDiskID.ForeColor = Color.Red
                mnuSearchArtist.ForeColor = Color.Red
                mnuSearchTitle.ForeColor = Color.Red
                mnuAutoKaraokeRun.ForeColor = Color.Red
                mnuTimer.ForeColor = Color.Red

                For i As Integer = 0 To mnuAutoCue.DropDownItems.Count - 1
                    mnuAutoCue.DropDownItems(i).ForeColor = Color.Red
                Next

                For i As Integer = 0 To DJAppDeckSelectMenuItem.DropDownItems.Count - 1
                    DJAppDeckSelectMenuItem.DropDownItems(i).ForeColor = Color.Red
                Next

                For i As Integer = 0 To cmsAddTracks.Items.Count - 1
                    cmsAddTracks.Items(i).ForeColor = Color.Red
                Next

                For i As Integer = 0 To MnuEndSilenceDetectionTime.DropDownItems.Count - 1
                    MnuEndSilenceDetectionTime.DropDownItems(i).ForeColor = Color.Red
                Next

                mnuBgmAutoPauseEnabled.ForeColor = Color.Red

                For i As Integer = 0 To mnuFileChecking.DropDownItems.Count - 1
                    mnuFileChecking.DropDownItems(i).ForeColor = Color.Red
                Next

                For i As Integer = 0 To mnuSkins.DropDownItems.Count - 1
                    mnuSkins.DropDownItems(i).ForeColor = Color.Red
                Next

                For i As Integer = 0 To mnuSelect_A_Track.DropDownItems.Count - 1
                    mnuSelect_A_Track.DropDownItems(i).ForeColor = Color.Red
                Next

                ' As in the other branches, cmsBGM.ForeColor must hold the theme colour by the
                ' time End Select is reached.
                cmsBGM.ForeColor = Color.Red
                ' With red selected, the menus handled after End Select also end up in Color.Red,
                ' taken from cmsBGM.ForeColor.
                For i As Integer = 0 To cmsBGM.Items.Count - 1
                    cmsBGM.Items(i).ForeColor = cmsBGM.ForeColor
                Next

            ' Orange uses Color.DarkOrange, not Color.Orange, and Case Else uses the same value.
            ' If this colour changes, Case Else has to change with it.
            Case 0 'Orange

                ' Case 0 and Case Else paint the same DarkOrange on the same list of menus. The
                ' only difference is that Case Else also writes the setting back to 0.
                For i As Integer = 0 To ContextMenuStrip1.Items.Count - 1
                    ContextMenuStrip1.Items(i).ForeColor = Color.DarkOrange
                Next

                For i As Integer = 0 To ContextMenuStrip2.Items.Count - 1
                    ContextMenuStrip2.Items(i).ForeColor = Color.DarkOrange
                Next

                For i As Integer = 0 To ContextMenuStrip3.Items.Count - 1
                    ContextMenuStrip3.Items(i).ForeColor = Color.DarkOrange
                Next

                For i As Integer = 0 To ContextMenuStrip4.Items.Count - 1
                    ContextMenuStrip4.Items(i).ForeColor = Color.DarkOrange
                Next

                For i As Integer = 0 To cmsBackgroundMusic.Items.Count - 1
                    cmsBackgroundMusic.Items(i).ForeColor = Color.DarkOrange
                Next

                For i As Integer = 0 To ImportTracksToolStripMenuItem.DropDownItems.Count - 1
                    ImportTracksToolStripMenuItem.DropDownItems(i).ForeColor = Color.DarkOrange
                Next

                For i As Integer = 0 To EditTrackToolStripMenuItem.DropDownItems.Count - 1
                    EditTrackToolStripMenuItem.DropDownItems(i).ForeColor = Color.DarkOrange
                Next

                For i As Integer = 0 To ToolStripMenuItem2.DropDownItems.Count - 1
                    ToolStripMenuItem2.DropDownItems(i).ForeColor = Color.DarkOrange
                Next

                For i As Integer = 0 To ShowHideColumnsToolStripMenuItem.DropDownItems.Count - 1
                    ShowHideColumnsToolStripMenuItem.DropDownItems(i).ForeColor = Color.DarkOrange
                Next

                For i As Integer = 0 To cmsBackgroundMusicAdd.DropDownItems.Count - 1
                    cmsBackgroundMusicAdd.DropDownItems(i).ForeColor = Color.DarkOrange
                Next

                For i As Integer = 0 To cmsBackgroundMusicEdit.DropDownItems.Count - 1
                    cmsBackgroundMusicEdit.DropDownItems(i).ForeColor = Color.DarkOrange
                Next

                For i As Integer = 0 To cmsBackgroundMusicShowHide.DropDownItems.Count - 1
                    cmsBackgroundMusicShowHide.DropDownItems(i).ForeColor = Color.DarkOrange
                Next

                For i As Integer = 0 To cmsConfig.Items.Count - 1
                    cmsConfig.Items(i).ForeColor = Color.DarkOrange
                Next

                For i As Integer = 0 To mnuTextSize.DropDownItems.Count - 1
                    mnuTextSize.DropDownItems(i).ForeColor = Color.DarkOrange
                Next

                For i As Integer = 0 To VideoToolStripMenuItem.DropDownItems.Count - 1
                    VideoToolStripMenuItem.DropDownItems(i).ForeColor = Color.DarkOrange
                Next

                For i As Integer = 0 To mnuSwap.DropDownItems.Count - 1
                    mnuSwap.DropDownItems(i).ForeColor = Color.DarkOrange
                Next

                ' This is the orange copy of the single-item group. Each of the seven items is set
                ' to Color.DarkOrange.
                mnuSearchFilename.ForeColor = Color.DarkOrange
                mnuSearchGenre.ForeColor = Color.DarkOrange
                mnuSearchDiskID.ForeColor = Color.DarkOrange
                mnuSearchArtist.ForeColor = Color.DarkOrange
                mnuSearchTitle.ForeColor = Color.DarkOrange
                mnuAutoKaraokeRun.ForeColor = Color.DarkOrange
                mnuTimer.ForeColor = Color.DarkOrange

                For i As Integer = 0 To mnuAutoCue.DropDownItems.Count - 1
                    mnuAutoCue.DropDownItems(i).ForeColor = Color.DarkOrange
                Next

                For i As Integer = 0 To DJAppDeckSelectMenuItem.DropDownItems.Count - 1
                    DJAppDeckSelectMenuItem.DropDownItems(i).ForeColor = Color.DarkOrange
                Next

                For i As Integer = 0 To cmsAddTracks.Items.Count - 1
                    cmsAddTracks.Items(i).ForeColor = Color.DarkOrange
                Next

                For i As Integer = 0 To MnuEndSilenceDetectionTime.DropDownItems.Count - 1
                    MnuEndSilenceDetectionTime.DropDownItems(i).ForeColor = Color.DarkOrange
                Next

                mnuBgmAutoPauseEnabled.ForeColor = Color.DarkOrange

                For i As Integer = 0 To mnuFileChecking.DropDownItems.Count - 1
                    mnuFileChecking.DropDownItems(i).ForeColor = Color.DarkOrange
                Next

                For i As Integer = 0 To mnuSkins.DropDownItems.Count - 1
                    mnuSkins.DropDownItems(i).ForeColor = Color.DarkOrange
                Next

                For i As Integer = 0 To mnuSelect_A_Track.DropDownItems.Count - 1
                    mnuSelect_A_Track.DropDownItems(i).ForeColor = Color.DarkOrange
                Next

                ' This is the Case 0 copy of the cmsBGM step. The block after End Select reads
                ' this DarkOrange value.
                cmsBGM.ForeColor = Color.DarkOrange
                ' For MenuColour 0, each cmsBGM entry and, after End Select, each menu in the
                ' final block ends up in DarkOrange.
                For i As Integer = 0 To cmsBGM.Items.Count - 1
                    cmsBGM.Items(i).ForeColor = cmsBGM.ForeColor
                Next


            ' Case 5 is yellow. This branch must recolour the same set of menus as every other
            ' branch.
            Case 5 'Yellow

                For i As Integer = 0 To ContextMenuStrip1.Items.Count - 1
                    ' Yellow, like pink, is a light named colour. Legibility depends on the
                    ' unchanged back colour and renderer.
                    ContextMenuStrip1.Items(i).ForeColor = Color.Yellow
                Next

                For i As Integer = 0 To ContextMenuStrip2.Items.Count - 1
                    ContextMenuStrip2.Items(i).ForeColor = Color.Yellow
                Next

                For i As Integer = 0 To ContextMenuStrip3.Items.Count - 1
                    ContextMenuStrip3.Items(i).ForeColor = Color.Yellow
                Next

                For i As Integer = 0 To ContextMenuStrip4.Items.Count - 1
                    ContextMenuStrip4.Items(i).ForeColor = Color.Yellow
                Next

                For i As Integer = 0 To cmsBackgroundMusic.Items.Count - 1
                    cmsBackgroundMusic.Items(i).ForeColor = Color.Yellow
                Next

                For i As Integer = 0 To ImportTracksToolStripMenuItem.DropDownItems.Count - 1
                    ImportTracksToolStripMenuItem.DropDownItems(i).ForeColor = Color.Yellow
                Next

                For i As Integer = 0 To EditTrackToolStripMenuItem.DropDownItems.Count - 1
                    EditTrackToolStripMenuItem.DropDownItems(i).ForeColor = Color.Yellow
                Next

                For i As Integer = 0 To ToolStripMenuItem2.DropDownItems.Count - 1
                    ToolStripMenuItem2.DropDownItems(i).ForeColor = Color.Yellow
                Next

                For i As Integer = 0 To ShowHideColumnsToolStripMenuItem.DropDownItems.Count - 1
                    ShowHideColumnsToolStripMenuItem.DropDownItems(i).ForeColor = Color.Yellow
                Next

                For i As Integer = 0 To cmsBackgroundMusicAdd.DropDownItems.Count - 1
                    cmsBackgroundMusicAdd.DropDownItems(i).ForeColor = Color.Yellow
                Next

                For i As Integer = 0 To cmsBackgroundMusicEdit.DropDownItems.Count - 1
                    cmsBackgroundMusicEdit.DropDownItems(i).ForeColor = Color.Yellow
                Next

                For i As Integer = 0 To cmsBackgroundMusicShowHide.DropDownItems.Count - 1
                    cmsBackgroundMusicShowHide.DropDownItems(i).ForeColor = Color.Yellow
                Next

                For i As Integer = 0 To cmsConfig.Items.Count - 1
                    cmsConfig.Items(i).ForeColor = Color.Yellow
                Next

                For i As Integer = 0 To mnuTextSize.DropDownItems.Count - 1
                    mnuTextSize.DropDownItems(i).ForeColor = Color.Yellow
                Next

                For i As Integer = 0 To VideoToolStripMenuItem.DropDownItems.Count - 1
                    VideoToolStripMenuItem.DropDownItems(i).ForeColor = Color.Yellow
                Next

                For i As Integer = 0 To mnuSwap.DropDownItems.Count - 1
                    mnuSwap.DropDownItems(i).ForeColor = Color.Yellow
                Next

                ' These seven single items take Color.Yellow, in the same order as in every other
                ' branch.
                mnuSearchFilename.ForeColor = Color.Yellow
                mnuSearchGenre.ForeColor = Color.Yellow
                mnuSearchDiskID.ForeColor = Color.Yellow
                mnuSearchArtist.ForeColor = Color.Yellow
                mnuSearchTitle.ForeColor = Color.Yellow
                mnuAutoKaraokeRun.ForeColor = Color.Yellow
                mnuTimer.ForeColor = Color.Yellow

                For i As Integer = 0 To mnuAutoCue.DropDownItems.Count - 1
                    mnuAutoCue.DropDownItems(i).ForeColor = Color.Yellow
                Next

                For i As Integer = 0 To DJAppDeckSelectMenuItem.DropDownItems.Count - 1
                    DJAppDeckSelectMenuItem.DropDownItems(i).ForeColor = Color.Yellow
                Next

                For i As Integer = 0 To cmsAddTracks.Items.Count - 1
                    cmsAddTracks.Items(i).ForeColor = Color.Yellow
                Next

                For i As Integer = 0 To MnuEndSilenceDetectionTime.DropDownItems.Count - 1
                    MnuEndSilenceDetectionTime.DropDownItems(i).ForeColor = Color.Yellow
                Next

                mnuBgmAutoPauseEnabled.ForeColor = Color.Yellow

                For i As Integer = 0 To mnuFileChecking.DropDownItems.Count - 1
                    mnuFileChecking.DropDownItems(i).ForeColor = Color.Yellow
                Next

                For i As Integer = 0 To mnuSkins.DropDownItems.Count - 1
                    mnuSkins.DropDownItems(i).ForeColor = Color.Yellow
                Next

                For i As Integer = 0 To mnuSelect_A_Track.DropDownItems.Count - 1
                    mnuSelect_A_Track.DropDownItems(i).ForeColor = Color.Yellow
                Next

                ' As in the other branches, cmsBGM.ForeColor carries the theme colour to the block
                ' after End Select.
                cmsBGM.ForeColor = Color.Yellow
                ' The entries of cmsBGM copy Yellow from the strip, and the final block then gives
                ' the same Yellow to the remaining menus.
                For i As Integer = 0 To cmsBGM.Items.Count - 1
                    cmsBGM.Items(i).ForeColor = cmsBGM.ForeColor
                Next

            ' Case 6 is lime. This branch must recolour the same set of menus as every other
            ' branch.
            Case 6 'Lime

                For i As Integer = 0 To ContextMenuStrip1.Items.Count - 1
                    ' Lime is the named colour Color.Lime, not Color.LimeGreen. The tail block
                    ' copies it unchanged through cmsBGM.
                    ContextMenuStrip1.Items(i).ForeColor = Color.Lime
                Next

                For i As Integer = 0 To ContextMenuStrip2.Items.Count - 1
                    ContextMenuStrip2.Items(i).ForeColor = Color.Lime
                Next

                For i As Integer = 0 To ContextMenuStrip3.Items.Count - 1
                    ContextMenuStrip3.Items(i).ForeColor = Color.Lime
                Next

                For i As Integer = 0 To ContextMenuStrip4.Items.Count - 1
                    ContextMenuStrip4.Items(i).ForeColor = Color.Lime
                Next

                For i As Integer = 0 To cmsBackgroundMusic.Items.Count - 1
                    cmsBackgroundMusic.Items(i).ForeColor = Color.Lime
                Next

                For i As Integer = 0 To ImportTracksToolStripMenuItem.DropDownItems.Count - 1
                    ImportTracksToolStripMenuItem.DropDownItems(i).ForeColor = Color.Lime
                Next

                For i As Integer = 0 To EditTrackToolStripMenuItem.DropDownItems.Count - 1
                    EditTrackToolStripMenuItem.DropDownItems(i).ForeColor = Color.Lime
                Next

                For i As Integer = 0 To ToolStripMenuItem2.DropDownItems.Count - 1
                    ToolStripMenuItem2.DropDownItems(i).ForeColor = Color.Lime
                Next

                For i As Integer = 0 To ShowHideColumnsToolStripMenuItem.DropDownItems.Count - 1
                    ShowHideColumnsToolStripMenuItem.DropDownItems(i).ForeColor = Color.Lime
                Next

                For i As Integer = 0 To cmsBackgroundMusicAdd.DropDownItems.Count - 1
                    cmsBackgroundMusicAdd.DropDownItems(i).ForeColor = Color.Lime
                Next

                For i As Integer = 0 To cmsBackgroundMusicEdit.DropDownItems.Count - 1
                    cmsBackgroundMusicEdit.DropDownItems(i).ForeColor = Color.Lime
                Next

                For i As Integer = 0 To cmsBackgroundMusicShowHide.DropDownItems.Count - 1
                    cmsBackgroundMusicShowHide.DropDownItems(i).ForeColor = Color.Lime
                Next

                For i As Integer = 0 To cmsConfig.Items.Count - 1
                    cmsConfig.Items(i).ForeColor = Color.Lime
                Next

                For i As Integer = 0 To mnuTextSize.DropDownItems.Count - 1
                    mnuTextSize.DropDownItems(i).ForeColor = Color.Lime
                Next

                For i As Integer = 0 To VideoToolStripMenuItem.DropDownItems.Count - 1
                    VideoToolStripMenuItem.DropDownItems(i).ForeColor = Color.Lime
                Next

                For i As Integer = 0 To mnuSwap.DropDownItems.Count - 1
                    mnuSwap.DropDownItems(i).ForeColor = Color.Lime
                Next

                ' The lime copy of the single-item group sets the same seven names as the other
                ' branches.
                mnuSearchFilename.ForeColor = Color.Lime
                mnuSearchGenre.ForeColor = Color.Lime
                mnuSearchDiskID.ForeColor = Color.Lime
                mnuSearchArtist.ForeColor = Color.Lime
                mnuSearchTitle.ForeColor = Color.Lime
                mnuAutoKaraokeRun.ForeColor = Color.Lime
                mnuTimer.ForeColor = Color.Lime

                For i As Integer = 0 To mnuAutoCue.DropDownItems.Count - 1
                    mnuAutoCue.DropDownItems(i).ForeColor = Color.Lime
                Next

                For i As Integer = 0 To DJAppDeckSelectMenuItem.DropDownItems.Count - 1
                    DJAppDeckSelectMenuItem.DropDownItems(i).ForeColor = Color.Lime
                Next

                For i As Integer = 0 To cmsAddTracks.Items.Count - 1
                    cmsAddTracks.Items(i).ForeColor = Color.Lime
                Next

                For i As Integer = 0 To MnuEndSilenceDetectionTime.DropDownItems.Count - 1
                    MnuEndSilenceDetectionTime.DropDownItems(i).ForeColor = Color.Lime
                Next

                mnuBgmAutoPauseEnabled.ForeColor = Color.Lime

                For i As Integer = 0 To mnuFileChecking.DropDownItems.Count - 1
                    mnuFileChecking.DropDownItems(i).ForeColor = Color.Lime
                Next

                For i As Integer = 0 To mnuSkins.DropDownItems.Count - 1
                    mnuSkins.DropDownItems(i).ForeColor = Color.Lime
                Next

                For i As Integer = 0 To mnuSelect_A_Track.DropDownItems.Count - 1
                    mnuSelect_A_Track.DropDownItems(i).ForeColor = Color.Lime
                Next

                ' As in the other branches, cmsBGM.ForeColor must hold the theme colour by the
                ' time End Select is reached.
                cmsBGM.ForeColor = Color.Lime
                ' With MenuColour 6, cmsBGM holds Color.Lime when the Select ends, so the final
                ' block paints its menus lime too.
                For i As Integer = 0 To cmsBGM.Items.Count - 1
                    cmsBGM.Items(i).ForeColor = cmsBGM.ForeColor
                Next

            ' Case 7 is cyan. This branch must recolour the same set of menus as every other
            ' branch.
            Case 7 'Cyan

                For i As Integer = 0 To ContextMenuStrip1.Items.Count - 1
                    ' The cyan branch walks the same strips and drop-downs. Only the Color value
                    ' differs from the other named branches.
                    ContextMenuStrip1.Items(i).ForeColor = Color.Cyan
                Next

                For i As Integer = 0 To ContextMenuStrip2.Items.Count - 1
                    ContextMenuStrip2.Items(i).ForeColor = Color.Cyan
                Next

                For i As Integer = 0 To ContextMenuStrip3.Items.Count - 1
                    ContextMenuStrip3.Items(i).ForeColor = Color.Cyan
                Next

                For i As Integer = 0 To ContextMenuStrip4.Items.Count - 1
                    ContextMenuStrip4.Items(i).ForeColor = Color.Cyan
                Next

                For i As Integer = 0 To cmsBackgroundMusic.Items.Count - 1
                    cmsBackgroundMusic.Items(i).ForeColor = Color.Cyan
                Next

                For i As Integer = 0 To ImportTracksToolStripMenuItem.DropDownItems.Count - 1
                    ImportTracksToolStripMenuItem.DropDownItems(i).ForeColor = Color.Cyan
                Next

                For i As Integer = 0 To EditTrackToolStripMenuItem.DropDownItems.Count - 1
                    EditTrackToolStripMenuItem.DropDownItems(i).ForeColor = Color.Cyan
                Next

                For i As Integer = 0 To ToolStripMenuItem2.DropDownItems.Count - 1
                    ToolStripMenuItem2.DropDownItems(i).ForeColor = Color.Cyan
                Next

                For i As Integer = 0 To ShowHideColumnsToolStripMenuItem.DropDownItems.Count - 1
                    ShowHideColumnsToolStripMenuItem.DropDownItems(i).ForeColor = Color.Cyan
                Next

                For i As Integer = 0 To cmsBackgroundMusicAdd.DropDownItems.Count - 1
                    cmsBackgroundMusicAdd.DropDownItems(i).ForeColor = Color.Cyan
                Next

                For i As Integer = 0 To cmsBackgroundMusicEdit.DropDownItems.Count - 1
                    cmsBackgroundMusicEdit.DropDownItems(i).ForeColor = Color.Cyan
                Next

                For i As Integer = 0 To cmsBackgroundMusicShowHide.DropDownItems.Count - 1
                    cmsBackgroundMusicShowHide.DropDownItems(i).ForeColor = Color.Cyan
                Next

                For i As Integer = 0 To cmsConfig.Items.Count - 1
                    cmsConfig.Items(i).ForeColor = Color.Cyan
                Next

                For i As Integer = 0 To mnuTextSize.DropDownItems.Count - 1
                    mnuTextSize.DropDownItems(i).ForeColor = Color.Cyan
                Next

                For i As Integer = 0 To VideoToolStripMenuItem.DropDownItems.Count - 1
                    VideoToolStripMenuItem.DropDownItems(i).ForeColor = Color.Cyan
                Next

                For i As Integer = 0 To mnuSwap.DropDownItems.Count - 1
                    mnuSwap.DropDownItems(i).ForeColor = Color.Cyan
                Next

                ' These seven single items are set to Color.Cyan in the shared order.
                mnuSearchFilename.ForeColor = Color.Cyan
                mnuSearchGenre.ForeColor = Color.Cyan
                mnuSearchDiskID.ForeColor = Color.Cyan
                mnuSearchArtist.ForeColor = Color.Cyan
                mnuSearchTitle.ForeColor = Color.Cyan
                mnuAutoKaraokeRun.ForeColor = Color.Cyan
                mnuTimer.ForeColor = Color.Cyan

                For i As Integer = 0 To mnuAutoCue.DropDownItems.Count - 1
                    mnuAutoCue.DropDownItems(i).ForeColor = Color.Cyan
                Next

                For i As Integer = 0 To DJAppDeckSelectMenuItem.DropDownItems.Count - 1
                    DJAppDeckSelectMenuItem.DropDownItems(i).ForeColor = Color.Cyan
                Next

                For i As Integer = 0 To cmsAddTracks.Items.Count - 1
                    cmsAddTracks.Items(i).ForeColor = Color.Cyan
                Next

                For i As Integer = 0 To MnuEndSilenceDetectionTime.DropDownItems.Count - 1
                    MnuEndSilenceDetectionTime.DropDownItems(i).ForeColor = Color.Cyan
                Next

                mnuBgmAutoPauseEnabled.ForeColor = Color.Cyan

                For i As Integer = 0 To mnuFileChecking.DropDownItems.Count - 1
                    mnuFileChecking.DropDownItems(i).ForeColor = Color.Cyan
                Next

                For i As Integer = 0 To mnuSkins.DropDownItems.Count - 1
                    mnuSkins.DropDownItems(i).ForeColor = Color.Cyan
                Next

                For i As Integer = 0 To mnuSelect_A_Track.DropDownItems.Count - 1
                    mnuSelect_A_Track.DropDownItems(i).ForeColor = Color.Cyan
                Next

                ' As in the other branches, cmsBGM.ForeColor carries the theme colour to the block
                ' after End Select.
                cmsBGM.ForeColor = Color.Cyan
                ' Cyan reaches the final block through cmsBGM, the same hand-off every branch
                ' uses.
                For i As Integer = 0 To cmsBGM.Items.Count - 1
                    cmsBGM.Items(i).ForeColor = cmsBGM.ForeColor
                Next

            ' This is the only theme that is not a named System.Drawing colour. The shade is built
            ' once into MyColour and then reused for every menu in this branch.
            Case 8 'Custom Blue

                ' FromArgb with three arguments takes red, green and blue and makes the colour
                ' fully opaque (alpha 255). Here that is red 3, green 110, blue 194.
                MyColour = Color.FromArgb(3, 110, 194)

                ' From here on, every assignment in this branch uses MyColour. Changing the
                ' FromArgb arguments above changes the whole Custom Blue theme in one place,
                ' including the menus after End Select.
                For i As Integer = 0 To ContextMenuStrip1.Items.Count - 1
                    ContextMenuStrip1.Items(i).ForeColor = MyColour
                Next

                For i As Integer = 0 To ContextMenuStrip2.Items.Count - 1
                    ContextMenuStrip2.Items(i).ForeColor = MyColour
                Next

                For i As Integer = 0 To ContextMenuStrip3.Items.Count - 1
                    ContextMenuStrip3.Items(i).ForeColor = MyColour
                Next

                For i As Integer = 0 To ContextMenuStrip4.Items.Count - 1
                    ContextMenuStrip4.Items(i).ForeColor = MyColour
                Next

                For i As Integer = 0 To cmsBackgroundMusic.Items.Count - 1
                    cmsBackgroundMusic.Items(i).ForeColor = MyColour
                Next

                For i As Integer = 0 To ImportTracksToolStripMenuItem.DropDownItems.Count - 1
                    ImportTracksToolStripMenuItem.DropDownItems(i).ForeColor = MyColour
                Next

                For i As Integer = 0 To EditTrackToolStripMenuItem.DropDownItems.Count - 1
                    EditTrackToolStripMenuItem.DropDownItems(i).ForeColor = MyColour
                Next

                For i As Integer = 0 To ToolStripMenuItem2.DropDownItems.Count - 1
                    ToolStripMenuItem2.DropDownItems(i).ForeColor = MyColour
                Next

                For i As Integer = 0 To ShowHideColumnsToolStripMenuItem.DropDownItems.Count - 1
                    ShowHideColumnsToolStripMenuItem.DropDownItems(i).ForeColor = MyColour
                Next

                For i As Integer = 0 To cmsBackgroundMusicAdd.DropDownItems.Count - 1
                    cmsBackgroundMusicAdd.DropDownItems(i).ForeColor = MyColour
                Next

                For i As Integer = 0 To cmsBackgroundMusicEdit.DropDownItems.Count - 1
                    cmsBackgroundMusicEdit.DropDownItems(i).ForeColor = MyColour
                Next

                For i As Integer = 0 To cmsBackgroundMusicShowHide.DropDownItems.Count - 1
                    cmsBackgroundMusicShowHide.DropDownItems(i).ForeColor = MyColour
                Next

                For i As Integer = 0 To cmsConfig.Items.Count - 1
                    cmsConfig.Items(i).ForeColor = MyColour
                Next

                For i As Integer = 0 To mnuTextSize.DropDownItems.Count - 1
                    mnuTextSize.DropDownItems(i).ForeColor = MyColour
                Next

                For i As Integer = 0 To VideoToolStripMenuItem.DropDownItems.Count - 1
                    VideoToolStripMenuItem.DropDownItems(i).ForeColor = MyColour
                Next

                For i As Integer = 0 To mnuSwap.DropDownItems.Count - 1
                    mnuSwap.DropDownItems(i).ForeColor = MyColour
                Next

                ' The single-item group uses the stored shade, so each of the seven items gets red
                ' 3, green 110, blue 194.
                mnuSearchFilename.ForeColor = MyColour
                mnuSearchGenre.ForeColor = MyColour
                mnuSearchDiskID.ForeColor = MyColour
                mnuSearchArtist.ForeColor = MyColour
                mnuSearchTitle.ForeColor = MyColour
                mnuAutoKaraokeRun.ForeColor = MyColour
                mnuTimer.ForeColor = MyColour

                For i As Integer = 0 To mnuAutoCue.DropDownItems.Count - 1
                    mnuAutoCue.DropDownItems(i).ForeColor = MyColour
                Next

                For i As Integer = 0 To DJAppDeckSelectMenuItem.DropDownItems.Count - 1
                    DJAppDeckSelectMenuItem.DropDownItems(i).ForeColor = MyColour
                Next

                For i As Integer = 0 To cmsAddTracks.Items.Count - 1
                    cmsAddTracks.Items(i).ForeColor = MyColour
                Next

                For i As Integer = 0 To MnuEndSilenceDetectionTime.DropDownItems.Count - 1
                    MnuEndSilenceDetectionTime.DropDownItems(i).ForeColor = MyColour
                Next

                mnuBgmAutoPauseEnabled.ForeColor = MyColour

                For i As Integer = 0 To mnuFileChecking.DropDownItems.Count - 1
                    mnuFileChecking.DropDownItems(i).ForeColor = MyColour
                Next

                For i As Integer = 0 To mnuSkins.DropDownItems.Count - 1
                    mnuSkins.DropDownItems(i).ForeColor = MyColour
                Next

                For i As Integer = 0 To mnuSelect_A_Track.DropDownItems.Count - 1
                    mnuSelect_A_Track.DropDownItems(i).ForeColor = MyColour
                Next

                ' This copies MyColour into cmsBGM.ForeColor so the block after End Select uses
                ' the same shade as this branch.
                cmsBGM.ForeColor = MyColour
                ' Because cmsBGM.ForeColor now equals MyColour, the final block paints its menus
                ' in the custom shade even though MyColour is local and not read there.
                For i As Integer = 0 To cmsBGM.Items.Count - 1
                    cmsBGM.Items(i).ForeColor = cmsBGM.ForeColor
                Next

            ' This arm catches any value other than 0 to 8. For example, a stored 9 or -1 lands
            ' here, paints DarkOrange and is then reset, so the next call with the same
            ' configuration object goes to Case 0.
            Case Else

                ' The Case Else list repeats the Case 0 list exactly. An unknown setting then
                ' looks the same as orange on every menu this method touches.
                For i As Integer = 0 To ContextMenuStrip1.Items.Count - 1
                    ContextMenuStrip1.Items(i).ForeColor = Color.DarkOrange
                Next

                For i As Integer = 0 To ContextMenuStrip2.Items.Count - 1
                    ContextMenuStrip2.Items(i).ForeColor = Color.DarkOrange
                Next

                For i As Integer = 0 To ContextMenuStrip3.Items.Count - 1
                    ContextMenuStrip3.Items(i).ForeColor = Color.DarkOrange
                Next

                For i As Integer = 0 To ContextMenuStrip4.Items.Count - 1
                    ContextMenuStrip4.Items(i).ForeColor = Color.DarkOrange
                Next

                For i As Integer = 0 To cmsBackgroundMusic.Items.Count - 1
                    cmsBackgroundMusic.Items(i).ForeColor = Color.DarkOrange
                Next

                For i As Integer = 0 To ImportTracksToolStripMenuItem.DropDownItems.Count - 1
                    ImportTracksToolStripMenuItem.DropDownItems(i).ForeColor = Color.DarkOrange
                Next

                For i As Integer = 0 To EditTrackToolStripMenuItem.DropDownItems.Count - 1
                    EditTrackToolStripMenuItem.DropDownItems(i).ForeColor = Color.DarkOrange
                Next

                For i As Integer = 0 To ToolStripMenuItem2.DropDownItems.Count - 1
                    ToolStripMenuItem2.DropDownItems(i).ForeColor = Color.DarkOrange
                Next

                For i As Integer = 0 To ShowHideColumnsToolStripMenuItem.DropDownItems.Count - 1
                    ShowHideColumnsToolStripMenuItem.DropDownItems(i).ForeColor = Color.DarkOrange
                Next

                For i As Integer = 0 To cmsBackgroundMusicAdd.DropDownItems.Count - 1
                    cmsBackgroundMusicAdd.DropDownItems(i).ForeColor = Color.DarkOrange
                Next

                For i As Integer = 0 To cmsBackgroundMusicEdit.DropDownItems.Count - 1
                    cmsBackgroundMusicEdit.DropDownItems(i).ForeColor = Color.DarkOrange
                Next

                For i As Integer = 0 To cmsBackgroundMusicShowHide.DropDownItems.Count - 1
                    cmsBackgroundMusicShowHide.DropDownItems(i).ForeColor = Color.DarkOrange
                Next

                For i As Integer = 0 To cmsConfig.Items.Count - 1
                    cmsConfig.Items(i).ForeColor = Color.DarkOrange
                Next

                For i As Integer = 0 To mnuTextSize.DropDownItems.Count - 1
                    mnuTextSize.DropDownItems(i).ForeColor = Color.DarkOrange
                Next

                For i As Integer = 0 To VideoToolStripMenuItem.DropDownItems.Count - 1
                    VideoToolStripMenuItem.DropDownItems(i).ForeColor = Color.DarkOrange
                Next

                For i As Integer = 0 To mnuSwap.DropDownItems.Count - 1
                    mnuSwap.DropDownItems(i).ForeColor = Color.DarkOrange
                Next

                ' The fallback paints the seven single items DarkOrange, the same as Case 0.
                mnuSearchFilename.ForeColor = Color.DarkOrange
                mnuSearchGenre.ForeColor = Color.DarkOrange
                mnuSearchDiskID.ForeColor = Color.DarkOrange
                mnuSearchArtist.ForeColor = Color.DarkOrange
                mnuSearchTitle.ForeColor = Color.DarkOrange
                mnuAutoKaraokeRun.ForeColor = Color.DarkOrange
                mnuTimer.ForeColor = Color.DarkOrange

                For i As Integer = 0 To mnuAutoCue.DropDownItems.Count - 1
                    mnuAutoCue.DropDownItems(i).ForeColor = Color.DarkOrange
                Next

                For i As Integer = 0 To DJAppDeckSelectMenuItem.DropDownItems.Count - 1
                    DJAppDeckSelectMenuItem.DropDownItems(i).ForeColor = Color.DarkOrange
                Next

                For i As Integer = 0 To cmsAddTracks.Items.Count - 1
                    cmsAddTracks.Items(i).ForeColor = Color.DarkOrange
                Next

                For i As Integer = 0 To MnuEndSilenceDetectionTime.DropDownItems.Count - 1
                    MnuEndSilenceDetectionTime.DropDownItems(i).ForeColor = Color.DarkOrange
                Next

                mnuBgmAutoPauseEnabled.ForeColor = Color.DarkOrange

                For i As Integer = 0 To mnuFileChecking.DropDownItems.Count - 1
                    mnuFileChecking.DropDownItems(i).ForeColor = Color.DarkOrange
                Next

                For i As Integer = 0 To mnuSkins.DropDownItems.Count - 1
                    mnuSkins.DropDownItems(i).ForeColor = Color.DarkOrange
                Next

                For i As Integer = 0 To mnuSelect_A_Track.DropDownItems.Count - 1
                    mnuSelect_A_Track.DropDownItems(i).ForeColor = Color.DarkOrange
                Next

                ' Case Else must also set cmsBGM.ForeColor. The block after End Select still runs
                ' for an unknown value and reads its colour from here.
                cmsBGM.ForeColor = Color.DarkOrange
                ' After an unknown value, cmsBGM holds DarkOrange when the Select ends, and the
                ' final block matches it.
                For i As Integer = 0 To cmsBGM.Items.Count - 1
                    cmsBGM.Items(i).ForeColor = cmsBGM.ForeColor
                Next

                ' The out-of-range value is overwritten with 0 only after the orange painting is
                ' done. Later calls then take Case 0 instead of falling through here again. Case 0
                ' paints exactly the same DarkOrange, so nothing on screen changes because of the
                ' reset. This line changes the in-memory setting only; it does not write it to
                ' storage itself.
                ModData.Config.MenuColour = 0

        End Select

        ' This block runs after every branch, including Case Else, and reads its colour from
        ' cmsBGM.ForeColor rather than naming one. That only works because every branch above sets
        ' cmsBGM.ForeColor before the Select ends. A branch that skipped that line would leave
        ' these menus in whatever colour cmsBGM held from the last call. A menu added here follows
        ' all nine themes with one loop. A menu added inside a single Case changes only for that
        ' theme, so it has to be repeated in every branch and in Case Else.
        For i As Integer = 0 To EndFadeSilenceDetectorLevel.DropDownItems.Count - 1
            ' These loops run once per call, whichever branch was taken. For MenuColour 8, for
            ' example, each child here gets red 3, green 110, blue 194 through cmsBGM.ForeColor.
            EndFadeSilenceDetectorLevel.DropDownItems(i).ForeColor = cmsBGM.ForeColor
        Next

        For i As Integer = 0 To PreFadeTimeToolStripMenuItem.DropDownItems.Count - 1
            ' The children of PreFadeTimeToolStripMenuItem follow the theme through the shared
            ' value, not through a named colour.
            PreFadeTimeToolStripMenuItem.DropDownItems(i).ForeColor = cmsBGM.ForeColor
        Next

        For i As Integer = 0 To mnuBGMEndFadeDelayTime.DropDownItems.Count - 1
            ' The entries under mnuBGMEndFadeDelayTime take the colour held in cmsBGM at this
            ' point.
            mnuBGMEndFadeDelayTime.DropDownItems(i).ForeColor = cmsBGM.ForeColor
        Next

        For i As Integer = 0 To mnuBackupRestore.DropDownItems.Count - 1
            ' The children of mnuBackupRestore get the theme colour. Only the first level is
            ' reached.
            mnuBackupRestore.DropDownItems(i).ForeColor = cmsBGM.ForeColor
        Next

        For i As Integer = 0 To mnuUtilities.DropDownItems.Count - 1
            ' Each child of mnuUtilities is set to the shared colour. A submenu under one of them
            ' keeps its current colour.
            mnuUtilities.DropDownItems(i).ForeColor = cmsBGM.ForeColor
        Next

        For i As Integer = 0 To MnuOnlineStores.DropDownItems.Count - 1
            ' The children of MnuOnlineStores follow the theme. The capital M makes no difference,
            ' because Visual Basic names ignore case.
            MnuOnlineStores.DropDownItems(i).ForeColor = cmsBGM.ForeColor
        Next

        For i As Integer = 0 To mnuSubscriptions.DropDownItems.Count - 1
            ' The entries under mnuSubscriptions take cmsBGM.ForeColor, so they change along with
            ' every one of the nine themes.
            mnuSubscriptions.DropDownItems(i).ForeColor = cmsBGM.ForeColor
        Next

        ' This is a whole context menu strip, so its Items collection is used instead of
        ' DropDownItems. Submenus under its entries are not reached by this loop.
        For i As Integer = 0 To cmsMPX.Items.Count - 1
            ' cmsMPX is the only whole strip in the final block. A strip added here would also be
            ' walked through Items.
            cmsMPX.Items(i).ForeColor = cmsBGM.ForeColor
        Next

        For i As Integer = 0 To mnuMasterSongbookTSV.DropDownItems.Count - 1
            ' The children of mnuMasterSongbookTSV are set to the shared colour. It is used by
            ' name here and is not expanded.
            mnuMasterSongbookTSV.DropDownItems(i).ForeColor = cmsBGM.ForeColor
        Next

        For i As Integer = 0 To mnuItemStartupLoadOptions.DropDownItems.Count - 1
            ' The entries under mnuItemStartupLoadOptions follow the theme.
            ' mnuRunAutoKaraokeAtStartup is painted separately just below.
            mnuItemStartupLoadOptions.DropDownItems(i).ForeColor = cmsBGM.ForeColor
        Next

        ' These two single items take the theme colour directly. Any children they have are left
        ' unchanged.
        mnuPauseAndLoadNextBGM_Track.ForeColor = cmsBGM.ForeColor
        ' This is the last assignment. When the Sub returns, ModData.Config.MenuColour is
        ' unchanged for 0 to 8, or 0 if the value was out of range.
        mnuRunAutoKaraokeAtStartup.ForeColor = cmsBGM.ForeColor

    End Sub

#End Region

End Class
