Imports System.Math
Imports VB = Microsoft.VisualBasic
Imports Microsoft

Partial Public Class MainForm
	Inherits System.Windows.Forms.Form

#Region "コントロール"
    ''' <summary>
    ''' IContainer disposes every component that was added to it when the container itself is
    ''' disposed. A component created without this container is not in it and must be disposed on
    ''' its own. The field stays Nothing until it is assigned, so any disposal through it has to
    ''' check for Nothing first.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Fields declared WithEvents let methods attach to them with Handles. Assigning a new object
    ''' to one of these fields moves those handlers to the new object. Setting the field to Nothing
    ''' detaches them.
    ''' </summary>
    Friend WithEvents FileMenu As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A MenuItem raises Click whether it is chosen with the mouse, through its access key or
    ''' through its Shortcut. PerformClick raises the same event from code, so one handler serves
    ''' every one of these routes.
    ''' </summary>
    Friend WithEvents OpenMenu As System.Windows.Forms.MenuItem
    Friend WithEvents CloseMenu As System.Windows.Forms.MenuItem
    Friend WithEvents NewMenu As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A MenuItem whose Text is a single hyphen is drawn as a separator line and cannot be chosen.
    ''' Setting Visible to False hides it but leaves it in its parent's MenuItems collection.
    ''' </summary>
    Friend WithEvents FileMenuLine5 As System.Windows.Forms.MenuItem
    Friend WithEvents SaveMenu As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A MainMenu appears on the form only after it is assigned to the form's Menu property. A
    ''' MenuItem appears only after it is added to a parent's MenuItems collection, so declaring
    ''' these fields alone puts nothing on screen.
    ''' </summary>
    Friend WithEvents MainMenu As System.Windows.Forms.MainMenu
    ''' <summary>
    ''' Unless MaxLength is changed, a TextBox stops the user typing at 32767 characters, but text
    ''' assigned through Text is not cut to that limit. Its own Undo keeps one level only, and
    ''' calling Undo twice reverses the first call.
    ''' </summary>
    Friend WithEvents MemoBox As System.Windows.Forms.TextBox
    ''' <summary>
    ''' TextBox.CanUndo reports whether the control's single undo buffer holds anything. ClearUndo
    ''' empties that buffer, so a later Undo does nothing until the next edit. Code that sets Text
    ''' directly replaces the text through a path that is separate from typing.
    ''' </summary>
    Friend WithEvents UndoMenu As System.Windows.Forms.MenuItem
    Friend WithEvents EditMenuLine1 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' TextBox.Cut and Copy act only on the current selection, and with SelectionLength at zero
    ''' there is nothing to move. Paste replaces whatever is selected, or inserts at the caret when
    ''' nothing is selected.
    ''' </summary>
    Friend WithEvents CutMenu As System.Windows.Forms.MenuItem
    Friend WithEvents CopyMenu As System.Windows.Forms.MenuItem
    Friend WithEvents PasteMenu As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' SelectAll sets SelectionStart to 0 and SelectionLength to the full text length. A cut or
    ''' copy run after it therefore takes the whole text.
    ''' </summary>
    Friend WithEvents SelectMenu As System.Windows.Forms.MenuItem
    Friend WithEvents EditMenuLine3 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A MenuItem that has child items raises Popup just before its submenu opens. Popup is the
    ''' point to set Enabled or Checked on the children from the current state, such as whether
    ''' anything is selected.
    ''' </summary>
    Friend WithEvents EditMenu As System.Windows.Forms.MenuItem
    Friend WithEvents VerMenu As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A MenuItem does not flip its own Checked value when it is clicked. A Click handler has to
    ''' toggle Checked, or the mark shown stays as it was set.
    ''' </summary>
    Friend WithEvents OverwriteMenu As System.Windows.Forms.MenuItem
    Friend WithEvents WindowMenu As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' No1Menu through No10Menu are ten separate fields with no array joining them, so code that
    ''' treats them as a set must name each one. Code that picks one by MenuItem.Index depends on
    ''' its position in the parent, and that position shifts when an item is inserted or removed
    ''' before it.
    ''' </summary>
    Friend WithEvents No1Menu As System.Windows.Forms.MenuItem
    Friend WithEvents No2Menu As System.Windows.Forms.MenuItem
    Friend WithEvents No3Menu As System.Windows.Forms.MenuItem
    Friend WithEvents No4Menu As System.Windows.Forms.MenuItem
    Friend WithEvents No5Menu As System.Windows.Forms.MenuItem
    Friend WithEvents No6Menu As System.Windows.Forms.MenuItem
    Friend WithEvents No7Menu As System.Windows.Forms.MenuItem
    Friend WithEvents No8Menu As System.Windows.Forms.MenuItem
    Friend WithEvents No9Menu As System.Windows.Forms.MenuItem
    Friend WithEvents No10Menu As System.Windows.Forms.MenuItem
    Friend WithEvents ViewMenu As System.Windows.Forms.MenuItem
    Friend WithEvents FrontMenu As System.Windows.Forms.MenuItem
    Friend WithEvents RetMenu As System.Windows.Forms.MenuItem
    Friend WithEvents FormatMenu As System.Windows.Forms.MenuItem
    Friend WithEvents FontMenu As System.Windows.Forms.MenuItem
    Friend WithEvents BgClrMenu As System.Windows.Forms.MenuItem
    Friend WithEvents WdClrMenu As System.Windows.Forms.MenuItem
    Friend WithEvents ViewMenuLine2 As System.Windows.Forms.MenuItem
    Friend WithEvents SizeMenu As System.Windows.Forms.MenuItem
    Friend WithEvents WdNumMenu As System.Windows.Forms.MenuItem
    Friend WithEvents FileMenuLine4 As System.Windows.Forms.MenuItem
    Friend WithEvents PrintMenu As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' PrintPage runs once per page, and another page follows only while the handler sets
    ''' e.HasMorePages to True. A preview and a later print each run the document from the start
    ''' again. Any page position kept between PrintPage calls must be reset before each run, for
    ''' example in BeginPrint, or the second run starts partway through the text.
    ''' </summary>
    Friend WithEvents PrintDocument As System.Drawing.Printing.PrintDocument
    Friend WithEvents SearchMenu As System.Windows.Forms.MenuItem
    Friend WithEvents LookMenu As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' This is a single reused instance, so Filter, FileName and InitialDirectory set for one call
    ''' carry into the next call unless they are reset.
    ''' </summary>
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    ''' <summary>
    ''' The same persistence applies here: a FileName left over from an earlier save is offered
    ''' again on the next save unless it is cleared or replaced.
    ''' </summary>
    Friend WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog
    ''' <summary>
    ''' The Font chosen last stays on the instance and becomes the starting selection the next time
    ''' the dialog opens.
    ''' </summary>
    Friend WithEvents FontDialog As System.Windows.Forms.FontDialog
    ''' <summary>
    ''' One ColorDialog instance serves every caller in this form, so the Color picked for one
    ''' purpose is preselected the next time the dialog opens for another.
    ''' </summary>
    Friend WithEvents ColorDialog As System.Windows.Forms.ColorDialog
    ''' <summary>
    ''' ShowDialog throws when none of Document, PageSettings or PrinterSettings has been set, so
    ''' one of them must be assigned before the dialog is shown.
    ''' </summary>
    Friend WithEvents PageSetupDialog As System.Windows.Forms.PageSetupDialog
    Friend WithEvents NextMenu As System.Windows.Forms.MenuItem
    Friend WithEvents BackMenu As System.Windows.Forms.MenuItem
    Friend WithEvents SearchMenuLine1 As System.Windows.Forms.MenuItem
    Friend WithEvents CursorMenu As System.Windows.Forms.MenuItem
    Friend WithEvents FirstMenu As System.Windows.Forms.MenuItem
    Friend WithEvents LastMenu As System.Windows.Forms.MenuItem
    Friend WithEvents FuncMenu As System.Windows.Forms.MenuItem
    Friend WithEvents ExchgMenu As System.Windows.Forms.MenuItem
    Friend WithEvents LowerMenu As System.Windows.Forms.MenuItem
    Friend WithEvents UpperMenu As System.Windows.Forms.MenuItem
    Friend WithEvents SnglMenu As System.Windows.Forms.MenuItem
    Friend WithEvents DblMenu As System.Windows.Forms.MenuItem
    Friend WithEvents AddressMenu As System.Windows.Forms.MenuItem
    Friend WithEvents SearchMenuLine3 As System.Windows.Forms.MenuItem
    Friend WithEvents ReplaceMenu As System.Windows.Forms.MenuItem
    Friend WithEvents FuncMenuLine2 As System.Windows.Forms.MenuItem
    Friend WithEvents EncodeMenu As System.Windows.Forms.MenuItem
    Friend WithEvents DecodeMenu As System.Windows.Forms.MenuItem
    Friend WithEvents FuncMenuLine3 As System.Windows.Forms.MenuItem
    Friend WithEvents AdjustMenu As System.Windows.Forms.MenuItem
    Friend WithEvents CompRetMenu As System.Windows.Forms.MenuItem
    Friend WithEvents RetRemoveMenu As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A NotifyIcon left visible and undisposed when the process ends can keep its icon in the
    ''' notification area until the pointer passes over it. Hide or dispose it on every exit path.
    ''' </summary>
    Friend WithEvents NotifyIcon As System.Windows.Forms.NotifyIcon
    Friend WithEvents ViewMenuLine1 As System.Windows.Forms.MenuItem
    Friend WithEvents IconMenu As System.Windows.Forms.MenuItem
    Friend WithEvents SpcRemoveMenu As System.Windows.Forms.MenuItem
    Friend WithEvents TxtRvsMenu As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A designer-numbered name such as this one says nothing about where the item sits. Its parent
    ''' and position are fixed wherever it is added to a MenuItems collection.
    ''' </summary>
    Friend WithEvents MenuItem12 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem15 As System.Windows.Forms.MenuItem
    Friend WithEvents TermsRetMenu As System.Windows.Forms.MenuItem
    Friend WithEvents FileMenuLine3 As System.Windows.Forms.MenuItem
    Friend WithEvents InsertMenu As System.Windows.Forms.MenuItem
    Friend WithEvents DateMenu As System.Windows.Forms.MenuItem
    Friend WithEvents PreViewMenu As System.Windows.Forms.MenuItem
    Friend WithEvents PageSetMenu As System.Windows.Forms.MenuItem
    Friend WithEvents BinModeMenu As System.Windows.Forms.MenuItem
    Friend WithEvents BinOpenMenu As System.Windows.Forms.MenuItem
    Friend WithEvents BinSaveMenu As System.Windows.Forms.MenuItem
    Friend WithEvents ReOpenMenu As System.Windows.Forms.MenuItem
    Friend WithEvents CodeModeMenu As System.Windows.Forms.MenuItem
    Friend WithEvents EUCSaveMenu As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents EUCOpenMenu As System.Windows.Forms.MenuItem
    Friend WithEvents UTF7SaveMenu As System.Windows.Forms.MenuItem
    Friend WithEvents UTF7OpenMenu As System.Windows.Forms.MenuItem
    Friend WithEvents UTF8SaveMenu As System.Windows.Forms.MenuItem
    Friend WithEvents JISOpenMenu As System.Windows.Forms.MenuItem
    Friend WithEvents JISSaveMenu As System.Windows.Forms.MenuItem
    Friend WithEvents UTF8OpenMenu As System.Windows.Forms.MenuItem
    Friend WithEvents ReBinOpenMenu As System.Windows.Forms.MenuItem
    Friend WithEvents ReDefaultOpenMenu As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem17 As System.Windows.Forms.MenuItem
    Friend WithEvents ReJISOpenMenu As System.Windows.Forms.MenuItem
    Friend WithEvents ReUTF7OpenMenu As System.Windows.Forms.MenuItem
    Friend WithEvents ReUTF8OpenMenu As System.Windows.Forms.MenuItem
    Friend WithEvents ReEUCOpenMenu As System.Windows.Forms.MenuItem
    Friend WithEvents OptionMenu As System.Windows.Forms.MenuItem
    Friend WithEvents OtherMenuLine2 As System.Windows.Forms.MenuItem
    Friend WithEvents AddressDoMenu As System.Windows.Forms.MenuItem
    Friend WithEvents CurAddressMenu As System.Windows.Forms.MenuItem
    Friend WithEvents ReservedMenu As System.Windows.Forms.MenuItem
    Friend WithEvents EXSelectMenu As System.Windows.Forms.MenuItem
    Friend WithEvents TopSelectMenu As System.Windows.Forms.MenuItem
    Friend WithEvents LastSelectMenu As System.Windows.Forms.MenuItem
    Friend WithEvents EXCutMenu As System.Windows.Forms.MenuItem
    Friend WithEvents EXCopyMenu As System.Windows.Forms.MenuItem
    Friend WithEvents EXPasteMenu As System.Windows.Forms.MenuItem
    Friend WithEvents LeftCutMenu As System.Windows.Forms.MenuItem
    Friend WithEvents RightCutMenu As System.Windows.Forms.MenuItem
    Friend WithEvents LeftCopyMenu As System.Windows.Forms.MenuItem
    Friend WithEvents RightCopyMenu As System.Windows.Forms.MenuItem
    Friend WithEvents LeftPasteMenu As System.Windows.Forms.MenuItem
    Friend WithEvents RightPasteMenu As System.Windows.Forms.MenuItem
    Friend WithEvents SecurityMenu As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' As with every checkable MenuItem, Checked here is only a display flag. The handler that
    ''' reacts to the item must read and flip it itself.
    ''' </summary>
    Friend WithEvents LockMenu As System.Windows.Forms.MenuItem
    Friend WithEvents CalculateMenu As System.Windows.Forms.MenuItem
    Friend WithEvents CurCalculateMenu As System.Windows.Forms.MenuItem
    Friend WithEvents TabSpaceMenu As System.Windows.Forms.MenuItem
    Friend WithEvents IntervalMenu As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem19 As System.Windows.Forms.MenuItem
    Friend WithEvents AllCalculateMenu As System.Windows.Forms.MenuItem
    Friend WithEvents LineNumberMenu As System.Windows.Forms.MenuItem
    Friend WithEvents SetLineMenu As System.Windows.Forms.MenuItem
    Friend WithEvents CancelLineMenu As System.Windows.Forms.MenuItem
    Friend WithEvents SamplingMenu As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' RadioCheck changes only how the check mark is drawn. Two items shown as a pair do not clear
    ''' each other automatically, so setting one Checked means setting the other to False in code.
    ''' </summary>
    Friend WithEvents HoldMenu As System.Windows.Forms.MenuItem
    Friend WithEvents NoHoldMenu As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem14 As System.Windows.Forms.MenuItem
    Friend WithEvents LeftInsertMenu As System.Windows.Forms.MenuItem
    Friend WithEvents RightInsertMenu As System.Windows.Forms.MenuItem
    Friend WithEvents OtherMenuLine3 As System.Windows.Forms.MenuItem
    Friend WithEvents NoCloseMenu As System.Windows.Forms.MenuItem
    Friend WithEvents SearchMenuLine4 As System.Windows.Forms.MenuItem
    Friend WithEvents GrepSearchMenu As System.Windows.Forms.MenuItem
    Friend WithEvents ViewMenuLine3 As System.Windows.Forms.MenuItem
    Friend WithEvents CompareMenu As System.Windows.Forms.MenuItem
    Friend WithEvents FileSearchMenu As System.Windows.Forms.MenuItem
    Friend WithEvents EXUndoMenu As System.Windows.Forms.MenuItem
    Friend WithEvents EditMenuLine2 As System.Windows.Forms.MenuItem
    Friend WithEvents CursorPosMenu As System.Windows.Forms.MenuItem
    Friend WithEvents CursorJumpMenu As System.Windows.Forms.MenuItem
    Friend WithEvents FileNameMenu As System.Windows.Forms.MenuItem
    Friend WithEvents AllWindowMenu As System.Windows.Forms.MenuItem
    Friend WithEvents WindowMenuLine1 As System.Windows.Forms.MenuItem
    Friend WithEvents CursorSelectMenu As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem24 As System.Windows.Forms.MenuItem
    Friend WithEvents LSpcRemoveMenu As System.Windows.Forms.MenuItem
    Friend WithEvents RSpcRemoveMenu As System.Windows.Forms.MenuItem
    Friend WithEvents CalculateDoMenu As System.Windows.Forms.MenuItem
    Friend WithEvents WebDoMenu As System.Windows.Forms.MenuItem
    Friend WithEvents WebMenu As System.Windows.Forms.MenuItem
    Friend WithEvents CurWebMenu As System.Windows.Forms.MenuItem
    Friend WithEvents FuncMenuLine1 As System.Windows.Forms.MenuItem
    Friend WithEvents WebHomeMenu As System.Windows.Forms.MenuItem
    Friend WithEvents FormatHistoryMenu As System.Windows.Forms.MenuItem
    Friend WithEvents SearchMenuLine2 As System.Windows.Forms.MenuItem
    Friend WithEvents DefaultFormatMenu As System.Windows.Forms.MenuItem
    Friend WithEvents NullLineMenu As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A ContextMenu opens only once it is assigned to a control's or NotifyIcon's ContextMenu
    ''' property, or shown with Show. Its Popup event fires every time before it opens, and
    ''' SourceControl then names the control it was opened over.
    ''' </summary>
    Friend WithEvents IconContextMenu As System.Windows.Forms.ContextMenu
    ''' <summary>
    ''' A MenuItem belongs to only one parent menu at a time, and adding it to another menu moves it
    ''' there. So each CM item is a separate object from its main-menu counterpart, and a change to
    ''' one, such as Enabled or Checked, does not show on the other.
    ''' </summary>
    Friend WithEvents MemoBoxContextMenu As System.Windows.Forms.ContextMenu
    ''' <summary>
    ''' Assigning a ContextMenu to a TextBox replaces the TextBox's built-in right-click edit menu.
    ''' Any edit command the user should still reach from a right-click must therefore be present as
    ''' an item here.
    ''' </summary>
    Friend WithEvents CMIntervalMenu As System.Windows.Forms.MenuItem
    Friend WithEvents CMDispMenu As System.Windows.Forms.MenuItem
    Friend WithEvents CMFinMenu As System.Windows.Forms.MenuItem
    Friend WithEvents CMAdjustMenu As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem28 As System.Windows.Forms.MenuItem
    Friend WithEvents CMTopSelectMenu As System.Windows.Forms.MenuItem
    Friend WithEvents CMLastSelectMenu As System.Windows.Forms.MenuItem
    Friend WithEvents CMCursorSelectMenu As System.Windows.Forms.MenuItem
    Friend WithEvents CMEXSelectMenu As System.Windows.Forms.MenuItem
    Friend WithEvents CMEXCutMenu As System.Windows.Forms.MenuItem
    Friend WithEvents CMLeftCutMenu As System.Windows.Forms.MenuItem
    Friend WithEvents CMRightCutMenu As System.Windows.Forms.MenuItem
    Friend WithEvents CMEXCopyMenu As System.Windows.Forms.MenuItem
    Friend WithEvents CMLeftCopyMenu As System.Windows.Forms.MenuItem
    Friend WithEvents CMRightCopyMenu As System.Windows.Forms.MenuItem
    Friend WithEvents CMEXPasteMenu As System.Windows.Forms.MenuItem
    Friend WithEvents CMLeftPasteMenu As System.Windows.Forms.MenuItem
    Friend WithEvents CMRightPasteMenu As System.Windows.Forms.MenuItem
    Friend WithEvents CMExchgMenu As System.Windows.Forms.MenuItem
    Friend WithEvents CMLowerMenu As System.Windows.Forms.MenuItem
    Friend WithEvents CMUpperMenu As System.Windows.Forms.MenuItem
    Friend WithEvents CMSnglMenu As System.Windows.Forms.MenuItem
    Friend WithEvents CMDblMenu As System.Windows.Forms.MenuItem
    Friend WithEvents CMTabSpaceMenu As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem32 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem29 As System.Windows.Forms.MenuItem
    Friend WithEvents CMCompRetMenu As System.Windows.Forms.MenuItem
    Friend WithEvents CMTermsRetMenu As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem33 As System.Windows.Forms.MenuItem
    Friend WithEvents CMTxtRvsMenu As System.Windows.Forms.MenuItem
    Friend WithEvents CMInsertMenu As System.Windows.Forms.MenuItem
    Friend WithEvents CMLeftInsertMenu As System.Windows.Forms.MenuItem
    Friend WithEvents CMRightInsertMenu As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem34 As System.Windows.Forms.MenuItem
    Friend WithEvents CMDateMenu As System.Windows.Forms.MenuItem
    Friend WithEvents CMFileNameMenu As System.Windows.Forms.MenuItem
    Friend WithEvents RemoveMenu As System.Windows.Forms.MenuItem
    Friend WithEvents CMRemoveMenu As System.Windows.Forms.MenuItem
    Friend WithEvents CMRetRemoveMenu As System.Windows.Forms.MenuItem
    Friend WithEvents CMNullLineMenu As System.Windows.Forms.MenuItem
    Friend WithEvents CMSpcRemoveMenu As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem35 As System.Windows.Forms.MenuItem
    Friend WithEvents CMLSpcRemoveMenu As System.Windows.Forms.MenuItem
    Friend WithEvents CMRSpcRemoveMenu As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem21 As System.Windows.Forms.MenuItem
    Friend WithEvents CMAddressDoMenu As System.Windows.Forms.MenuItem
    Friend WithEvents CMWebDoMenu As System.Windows.Forms.MenuItem
    Friend WithEvents CMAddressMenu As System.Windows.Forms.MenuItem
    Friend WithEvents CMCurAddressMenu As System.Windows.Forms.MenuItem
    Friend WithEvents CMWebMenu As System.Windows.Forms.MenuItem
    Friend WithEvents CMCurWebMenu As System.Windows.Forms.MenuItem
    Friend WithEvents CMWebHomeMenu As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem30 As System.Windows.Forms.MenuItem
    Friend WithEvents WindowAutoAdjustMenu As System.Windows.Forms.MenuItem
    Friend WithEvents UpWindowMenu As System.Windows.Forms.MenuItem
    Friend WithEvents DownWindowMenu As System.Windows.Forms.MenuItem
    Friend WithEvents LeftWindowMenu As System.Windows.Forms.MenuItem
    Friend WithEvents RightWindowMenu As System.Windows.Forms.MenuItem
    Friend WithEvents OtherMenu As System.Windows.Forms.MenuItem
    Friend WithEvents CMCalculateDoMenu As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem36 As System.Windows.Forms.MenuItem
    Friend WithEvents CMCalculateMenu As System.Windows.Forms.MenuItem
    Friend WithEvents CMPasteMenu As System.Windows.Forms.MenuItem
    Friend WithEvents OtherMenuLine1 As System.Windows.Forms.MenuItem
    Friend WithEvents HelpMenu As System.Windows.Forms.MenuItem
    Friend WithEvents Memo2DoMenu As System.Windows.Forms.MenuItem
    Friend WithEvents Memo2Menu As System.Windows.Forms.MenuItem
    Friend WithEvents CurMemo2Menu As System.Windows.Forms.MenuItem
    Friend WithEvents CMMemo2DoMenu As System.Windows.Forms.MenuItem
    Friend WithEvents CMMemo2Menu As System.Windows.Forms.MenuItem
    Friend WithEvents CMCurMemo2Menu As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A ToolBarButton raises no Click event of its own. A press arrives through the owning
    ''' ToolBar's ButtonClick event, where e.Button tells which button it was, so handlers compare
    ''' e.Button against fields such as this one.
    ''' </summary>
    Friend WithEvents Sub1MToolBarButton As System.Windows.Forms.ToolBarButton
    Friend WithEvents UTF16OpenMenu As System.Windows.Forms.MenuItem
    Friend WithEvents UTF16SaveMenu As System.Windows.Forms.MenuItem
    Friend WithEvents ReUTF16OpenMenu As System.Windows.Forms.MenuItem
    Friend WithEvents ViewMenuLine4 As System.Windows.Forms.MenuItem
    Friend WithEvents ViewPercentMenu As System.Windows.Forms.MenuItem
    Friend WithEvents NewMemo2Menu As System.Windows.Forms.MenuItem
    Friend WithEvents CMNewMemo2Menu As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem42 As System.Windows.Forms.MenuItem
    Friend WithEvents ClipInsertMenu As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem43 As System.Windows.Forms.MenuItem
    Friend WithEvents CMClipInsertMenu As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem44 As System.Windows.Forms.MenuItem
    Friend WithEvents NumberChgMenu As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem45 As System.Windows.Forms.MenuItem
    Friend WithEvents CMNumberChgMenu As System.Windows.Forms.MenuItem
    Friend WithEvents CMMemo2NewMenu As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem47 As System.Windows.Forms.MenuItem
    Friend WithEvents CMWebHomeNewMenu As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem46 As System.Windows.Forms.MenuItem
    Friend WithEvents CMVerMenu As System.Windows.Forms.MenuItem
    Friend WithEvents SameLineMenu As System.Windows.Forms.MenuItem
    Friend WithEvents CMSameLineMenu As System.Windows.Forms.MenuItem
    Friend WithEvents WindowMenuLine2 As System.Windows.Forms.MenuItem
    Friend WithEvents WindowSwapMenu As System.Windows.Forms.MenuItem
    Friend WithEvents FuncMenuLine4 As System.Windows.Forms.MenuItem
    Friend WithEvents FileDivideMenu As System.Windows.Forms.MenuItem
    Friend WithEvents FileUniteMenu As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem50 As System.Windows.Forms.MenuItem
    Friend WithEvents RePartReadBeforeMenu As System.Windows.Forms.MenuItem
    Friend WithEvents RePartReadAfterMenu As System.Windows.Forms.MenuItem
    Friend WithEvents NoSaveMenu As System.Windows.Forms.MenuItem
    Friend WithEvents NoEditHistoryMenu As System.Windows.Forms.MenuItem
    Friend WithEvents FileOperateMenu As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' SelectedIndexChanged fires both when the user switches tabs and when code sets SelectedIndex
    ''' or SelectedTab. Handlers must expect to run during programmatic changes too. SelectedIndex
    ''' is -1 while the control holds no pages, and the Selecting event can cancel a switch before
    ''' it happens.
    ''' </summary>
    Friend WithEvents MemoTabControl As System.Windows.Forms.TabControl
    ''' <summary>
    ''' TabPage1 through TabPage10 are individual fields, and the order of pages on screen follows
    ''' the TabPages collection, not the numbers in these names. A control can have only one parent,
    ''' so adding a control to another page's Controls takes it out of the page it was in. Removing
    ''' a page from TabPages does not dispose it.
    ''' </summary>
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage9 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage10 As System.Windows.Forms.TabPage
    Friend WithEvents WindowMenuLine3 As System.Windows.Forms.MenuItem
    Friend WithEvents BeforeWndwMoveMenu As System.Windows.Forms.MenuItem
    Friend WithEvents AfterWndwMoveMenu As System.Windows.Forms.MenuItem
    Friend WithEvents RePartReadClearMenu As System.Windows.Forms.MenuItem
    Friend WithEvents HistoryOpenMenu As System.Windows.Forms.MenuItem
    Friend WithEvents FileMenuLine1 As System.Windows.Forms.MenuItem
    Friend WithEvents FileMenuLine2 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Designer-numbered items like this one and MenuItem55 get their role only from the Text and
    ''' parent given to them where they are built. The name carries no meaning.
    ''' </summary>
    Friend WithEvents MenuItem54 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem55 As System.Windows.Forms.MenuItem
    Friend WithEvents EditHistoryClearMenu As System.Windows.Forms.MenuItem
    Friend WithEvents MiddleCutMenu As System.Windows.Forms.MenuItem
    Friend WithEvents MiddleCopyMenu As System.Windows.Forms.MenuItem
    Friend WithEvents CMMiddleCutMenu As System.Windows.Forms.MenuItem
    Friend WithEvents CMMiddleCopyMenu As System.Windows.Forms.MenuItem
    Friend WithEvents MiddlePasteMenu As System.Windows.Forms.MenuItem
    Friend WithEvents CMMiddlePasteMenu As System.Windows.Forms.MenuItem
    Friend WithEvents SubToolBarDispOnOffMenu As System.Windows.Forms.MenuItem
    Friend WithEvents TabDispOnOffMenu As System.Windows.Forms.MenuItem
    Friend WithEvents SendKeyMenu As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents ClipDeleteMenu As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents CMClipDeleteMenu As System.Windows.Forms.MenuItem
    Friend WithEvents FileDeleteMenu As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents RectangleMenu As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Like the other items whose names end in Line, this one draws as a divider if its Text is a
    ''' single hyphen. Hiding a menu's last real item can leave such a line showing at the edge.
    ''' </summary>
    Friend WithEvents EditMenuLine4 As System.Windows.Forms.MenuItem
    Friend WithEvents FileCopyMenu As System.Windows.Forms.MenuItem
#End Region

    ''' <summary>
    ''' Dim at class level makes this Private to MainForm. Until it is assigned it holds Nothing,
    ''' not an empty string. The VB = operator and Len treat Nothing as "", but calling .Length or
    ''' any other instance member on it throws NullReferenceException.
    ''' </summary>
    Dim f_ClipDataTextBk As String

End Class
