Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナで生成されたコード "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.MainMenu = New System.Windows.Forms.MainMenu(Me.components)
        Me.FileMenu = New System.Windows.Forms.MenuItem
        Me.NewMenu = New System.Windows.Forms.MenuItem
        Me.FileMenuLine1 = New System.Windows.Forms.MenuItem
        Me.OpenMenu = New System.Windows.Forms.MenuItem
        Me.ReOpenMenu = New System.Windows.Forms.MenuItem
        Me.ReDefaultOpenMenu = New System.Windows.Forms.MenuItem
        Me.ReJISOpenMenu = New System.Windows.Forms.MenuItem
        Me.ReUTF7OpenMenu = New System.Windows.Forms.MenuItem
        Me.ReUTF8OpenMenu = New System.Windows.Forms.MenuItem
        Me.ReEUCOpenMenu = New System.Windows.Forms.MenuItem
        Me.ReUTF16OpenMenu = New System.Windows.Forms.MenuItem
        Me.MenuItem17 = New System.Windows.Forms.MenuItem
        Me.ReBinOpenMenu = New System.Windows.Forms.MenuItem
        Me.MenuItem50 = New System.Windows.Forms.MenuItem
        Me.RePartReadBeforeMenu = New System.Windows.Forms.MenuItem
        Me.RePartReadAfterMenu = New System.Windows.Forms.MenuItem
        Me.RePartReadClearMenu = New System.Windows.Forms.MenuItem
        Me.HistoryOpenMenu = New System.Windows.Forms.MenuItem
        Me.FileMenuLine2 = New System.Windows.Forms.MenuItem
        Me.OverwriteMenu = New System.Windows.Forms.MenuItem
        Me.SaveMenu = New System.Windows.Forms.MenuItem
        Me.FileMenuLine3 = New System.Windows.Forms.MenuItem
        Me.CodeModeMenu = New System.Windows.Forms.MenuItem
        Me.JISOpenMenu = New System.Windows.Forms.MenuItem
        Me.UTF7OpenMenu = New System.Windows.Forms.MenuItem
        Me.UTF8OpenMenu = New System.Windows.Forms.MenuItem
        Me.EUCOpenMenu = New System.Windows.Forms.MenuItem
        Me.UTF16OpenMenu = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.JISSaveMenu = New System.Windows.Forms.MenuItem
        Me.UTF7SaveMenu = New System.Windows.Forms.MenuItem
        Me.UTF8SaveMenu = New System.Windows.Forms.MenuItem
        Me.EUCSaveMenu = New System.Windows.Forms.MenuItem
        Me.UTF16SaveMenu = New System.Windows.Forms.MenuItem
        Me.BinModeMenu = New System.Windows.Forms.MenuItem
        Me.BinOpenMenu = New System.Windows.Forms.MenuItem
        Me.BinSaveMenu = New System.Windows.Forms.MenuItem
        Me.FileMenuLine4 = New System.Windows.Forms.MenuItem
        Me.PageSetMenu = New System.Windows.Forms.MenuItem
        Me.PreViewMenu = New System.Windows.Forms.MenuItem
        Me.PrintMenu = New System.Windows.Forms.MenuItem
        Me.FileMenuLine5 = New System.Windows.Forms.MenuItem
        Me.CloseMenu = New System.Windows.Forms.MenuItem
        Me.EditMenu = New System.Windows.Forms.MenuItem
        Me.UndoMenu = New System.Windows.Forms.MenuItem
        Me.RedoMenu = New System.Windows.Forms.MenuItem
        Me.EditMenuLine1 = New System.Windows.Forms.MenuItem
        Me.SelectMenu = New System.Windows.Forms.MenuItem
        Me.CutMenu = New System.Windows.Forms.MenuItem
        Me.CopyMenu = New System.Windows.Forms.MenuItem
        Me.PasteMenu = New System.Windows.Forms.MenuItem
        Me.EditMenuLine2 = New System.Windows.Forms.MenuItem
        Me.EXUndoMenu = New System.Windows.Forms.MenuItem
        Me.EditMenuLine3 = New System.Windows.Forms.MenuItem
        Me.EXSelectMenu = New System.Windows.Forms.MenuItem
        Me.TopSelectMenu = New System.Windows.Forms.MenuItem
        Me.LastSelectMenu = New System.Windows.Forms.MenuItem
        Me.CursorSelectMenu = New System.Windows.Forms.MenuItem
        Me.EXCutMenu = New System.Windows.Forms.MenuItem
        Me.LeftCutMenu = New System.Windows.Forms.MenuItem
        Me.RightCutMenu = New System.Windows.Forms.MenuItem
        Me.MiddleCutMenu = New System.Windows.Forms.MenuItem
        Me.EXCopyMenu = New System.Windows.Forms.MenuItem
        Me.LeftCopyMenu = New System.Windows.Forms.MenuItem
        Me.RightCopyMenu = New System.Windows.Forms.MenuItem
        Me.MiddleCopyMenu = New System.Windows.Forms.MenuItem
        Me.EXPasteMenu = New System.Windows.Forms.MenuItem
        Me.LeftPasteMenu = New System.Windows.Forms.MenuItem
        Me.RightPasteMenu = New System.Windows.Forms.MenuItem
        Me.MiddlePasteMenu = New System.Windows.Forms.MenuItem
        Me.EditMenuLine4 = New System.Windows.Forms.MenuItem
        Me.RectangleMenu = New System.Windows.Forms.MenuItem
        Me.SearchMenu = New System.Windows.Forms.MenuItem
        Me.LookMenu = New System.Windows.Forms.MenuItem
        Me.NextMenu = New System.Windows.Forms.MenuItem
        Me.BackMenu = New System.Windows.Forms.MenuItem
        Me.SearchMenuLine1 = New System.Windows.Forms.MenuItem
        Me.ReplaceMenu = New System.Windows.Forms.MenuItem
        Me.SearchMenuLine2 = New System.Windows.Forms.MenuItem
        Me.SamplingMenu = New System.Windows.Forms.MenuItem
        Me.HoldMenu = New System.Windows.Forms.MenuItem
        Me.NoHoldMenu = New System.Windows.Forms.MenuItem
        Me.CompareMenu = New System.Windows.Forms.MenuItem
        Me.SearchMenuLine3 = New System.Windows.Forms.MenuItem
        Me.CursorMenu = New System.Windows.Forms.MenuItem
        Me.FirstMenu = New System.Windows.Forms.MenuItem
        Me.LastMenu = New System.Windows.Forms.MenuItem
        Me.ReservedMenu = New System.Windows.Forms.MenuItem
        Me.CursorJumpMenu = New System.Windows.Forms.MenuItem
        Me.SearchMenuLine4 = New System.Windows.Forms.MenuItem
        Me.GrepSearchMenu = New System.Windows.Forms.MenuItem
        Me.FileSearchMenu = New System.Windows.Forms.MenuItem
        Me.ViewMenu = New System.Windows.Forms.MenuItem
        Me.FrontMenu = New System.Windows.Forms.MenuItem
        Me.RetMenu = New System.Windows.Forms.MenuItem
        Me.ViewMenuLine1 = New System.Windows.Forms.MenuItem
        Me.SizeMenu = New System.Windows.Forms.MenuItem
        Me.WdNumMenu = New System.Windows.Forms.MenuItem
        Me.ViewMenuLine2 = New System.Windows.Forms.MenuItem
        Me.CursorPosMenu = New System.Windows.Forms.MenuItem
        Me.LineNumberMenu = New System.Windows.Forms.MenuItem
        Me.SetLineMenu = New System.Windows.Forms.MenuItem
        Me.CancelLineMenu = New System.Windows.Forms.MenuItem
        Me.ViewMenuLine3 = New System.Windows.Forms.MenuItem
        Me.FormatMenu = New System.Windows.Forms.MenuItem
        Me.FontMenu = New System.Windows.Forms.MenuItem
        Me.WdClrMenu = New System.Windows.Forms.MenuItem
        Me.BgClrMenu = New System.Windows.Forms.MenuItem
        Me.MenuItem30 = New System.Windows.Forms.MenuItem
        Me.DefaultFormatMenu = New System.Windows.Forms.MenuItem
        Me.FormatHistoryMenu = New System.Windows.Forms.MenuItem
        Me.ViewMenuLine4 = New System.Windows.Forms.MenuItem
        Me.ViewPercentMenu = New System.Windows.Forms.MenuItem
        Me.SubToolBarDispOnOffMenu = New System.Windows.Forms.MenuItem
        Me.TabDispOnOffMenu = New System.Windows.Forms.MenuItem
        Me.WindowMenu = New System.Windows.Forms.MenuItem
        Me.No1Menu = New System.Windows.Forms.MenuItem
        Me.No2Menu = New System.Windows.Forms.MenuItem
        Me.No3Menu = New System.Windows.Forms.MenuItem
        Me.No4Menu = New System.Windows.Forms.MenuItem
        Me.No5Menu = New System.Windows.Forms.MenuItem
        Me.No6Menu = New System.Windows.Forms.MenuItem
        Me.No7Menu = New System.Windows.Forms.MenuItem
        Me.No8Menu = New System.Windows.Forms.MenuItem
        Me.No9Menu = New System.Windows.Forms.MenuItem
        Me.No10Menu = New System.Windows.Forms.MenuItem
        Me.WindowMenuLine1 = New System.Windows.Forms.MenuItem
        Me.AllWindowMenu = New System.Windows.Forms.MenuItem
        Me.WindowMenuLine2 = New System.Windows.Forms.MenuItem
        Me.WindowSwapMenu = New System.Windows.Forms.MenuItem
        Me.WindowMenuLine3 = New System.Windows.Forms.MenuItem
        Me.BeforeWndwMoveMenu = New System.Windows.Forms.MenuItem
        Me.AfterWndwMoveMenu = New System.Windows.Forms.MenuItem
        Me.FuncMenu = New System.Windows.Forms.MenuItem
        Me.AddressDoMenu = New System.Windows.Forms.MenuItem
        Me.AddressMenu = New System.Windows.Forms.MenuItem
        Me.CurAddressMenu = New System.Windows.Forms.MenuItem
        Me.WebDoMenu = New System.Windows.Forms.MenuItem
        Me.WebMenu = New System.Windows.Forms.MenuItem
        Me.CurWebMenu = New System.Windows.Forms.MenuItem
        Me.WebHomeMenu = New System.Windows.Forms.MenuItem
        Me.Memo2DoMenu = New System.Windows.Forms.MenuItem
        Me.Memo2Menu = New System.Windows.Forms.MenuItem
        Me.CurMemo2Menu = New System.Windows.Forms.MenuItem
        Me.NewMemo2Menu = New System.Windows.Forms.MenuItem
        Me.FuncMenuLine1 = New System.Windows.Forms.MenuItem
        Me.CalculateDoMenu = New System.Windows.Forms.MenuItem
        Me.CalculateMenu = New System.Windows.Forms.MenuItem
        Me.CurCalculateMenu = New System.Windows.Forms.MenuItem
        Me.AllCalculateMenu = New System.Windows.Forms.MenuItem
        Me.FuncMenuLine2 = New System.Windows.Forms.MenuItem
        Me.ExchgMenu = New System.Windows.Forms.MenuItem
        Me.LowerMenu = New System.Windows.Forms.MenuItem
        Me.UpperMenu = New System.Windows.Forms.MenuItem
        Me.MenuItem12 = New System.Windows.Forms.MenuItem
        Me.SnglMenu = New System.Windows.Forms.MenuItem
        Me.DblMenu = New System.Windows.Forms.MenuItem
        Me.MenuItem19 = New System.Windows.Forms.MenuItem
        Me.TabSpaceMenu = New System.Windows.Forms.MenuItem
        Me.ReturnSameMenu = New System.Windows.Forms.MenuItem
        Me.MenuItem44 = New System.Windows.Forms.MenuItem
        Me.NumberChgMenu = New System.Windows.Forms.MenuItem
        Me.AdjustMenu = New System.Windows.Forms.MenuItem
        Me.CompRetMenu = New System.Windows.Forms.MenuItem
        Me.TermsRetMenu = New System.Windows.Forms.MenuItem
        Me.MenuItem15 = New System.Windows.Forms.MenuItem
        Me.IntervalMenu = New System.Windows.Forms.MenuItem
        Me.TxtRvsMenu = New System.Windows.Forms.MenuItem
        Me.MenuItem37 = New System.Windows.Forms.MenuItem
        Me.AscSortMenu = New System.Windows.Forms.MenuItem
        Me.DescSortMenu = New System.Windows.Forms.MenuItem
        Me.InsertMenu = New System.Windows.Forms.MenuItem
        Me.LeftInsertMenu = New System.Windows.Forms.MenuItem
        Me.RightInsertMenu = New System.Windows.Forms.MenuItem
        Me.MenuItem14 = New System.Windows.Forms.MenuItem
        Me.InputInsertMenu = New System.Windows.Forms.MenuItem
        Me.ClipInsertMenu = New System.Windows.Forms.MenuItem
        Me.MenuItem42 = New System.Windows.Forms.MenuItem
        Me.DateMenu = New System.Windows.Forms.MenuItem
        Me.FileNameMenu = New System.Windows.Forms.MenuItem
        Me.RemoveMenu = New System.Windows.Forms.MenuItem
        Me.RetRemoveMenu = New System.Windows.Forms.MenuItem
        Me.NullLineMenu = New System.Windows.Forms.MenuItem
        Me.SameLineMenu = New System.Windows.Forms.MenuItem
        Me.MenuItem24 = New System.Windows.Forms.MenuItem
        Me.SpcRemoveMenu = New System.Windows.Forms.MenuItem
        Me.LSpcRemoveMenu = New System.Windows.Forms.MenuItem
        Me.RSpcRemoveMenu = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.ClipDeleteMenu = New System.Windows.Forms.MenuItem
        Me.FuncMenuLine3 = New System.Windows.Forms.MenuItem
        Me.EncodeMenu = New System.Windows.Forms.MenuItem
        Me.DecodeMenu = New System.Windows.Forms.MenuItem
        Me.FuncMenuLine4 = New System.Windows.Forms.MenuItem
        Me.FileOperateMenu = New System.Windows.Forms.MenuItem
        Me.FileDivideMenu = New System.Windows.Forms.MenuItem
        Me.FileUniteMenu = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.FileCopyMenu = New System.Windows.Forms.MenuItem
        Me.FileDeleteMenu = New System.Windows.Forms.MenuItem
        Me.SendKeyMenu = New System.Windows.Forms.MenuItem
        Me.OtherMenu = New System.Windows.Forms.MenuItem
        Me.HelpMenu = New System.Windows.Forms.MenuItem
        Me.OtherMenuLine1 = New System.Windows.Forms.MenuItem
        Me.OptionMenu = New System.Windows.Forms.MenuItem
        Me.SecurityMenu = New System.Windows.Forms.MenuItem
        Me.LockMenu = New System.Windows.Forms.MenuItem
        Me.NoCloseMenu = New System.Windows.Forms.MenuItem
        Me.MenuItem54 = New System.Windows.Forms.MenuItem
        Me.NoSaveMenu = New System.Windows.Forms.MenuItem
        Me.MenuItem55 = New System.Windows.Forms.MenuItem
        Me.NoEditHistoryMenu = New System.Windows.Forms.MenuItem
        Me.EditHistoryClearMenu = New System.Windows.Forms.MenuItem
        Me.OtherMenuLine2 = New System.Windows.Forms.MenuItem
        Me.WindowAutoAdjustMenu = New System.Windows.Forms.MenuItem
        Me.UpWindowMenu = New System.Windows.Forms.MenuItem
        Me.DownWindowMenu = New System.Windows.Forms.MenuItem
        Me.LeftWindowMenu = New System.Windows.Forms.MenuItem
        Me.RightWindowMenu = New System.Windows.Forms.MenuItem
        Me.MenuItem31 = New System.Windows.Forms.MenuItem
        Me.AverageWindowMenu = New System.Windows.Forms.MenuItem
        Me.IconMenu = New System.Windows.Forms.MenuItem
        Me.OtherMenuLine3 = New System.Windows.Forms.MenuItem
        Me.VerMenu = New System.Windows.Forms.MenuItem
        Me.MemoBox = New System.Windows.Forms.TextBox
        Me.MemoBoxContextMenu = New System.Windows.Forms.ContextMenu
        Me.CMSelectMenu = New System.Windows.Forms.MenuItem
        Me.CMCutMenu = New System.Windows.Forms.MenuItem
        Me.CMCopyMenu = New System.Windows.Forms.MenuItem
        Me.CMPasteMenu = New System.Windows.Forms.MenuItem
        Me.MenuItem40 = New System.Windows.Forms.MenuItem
        Me.CMEXSelectMenu = New System.Windows.Forms.MenuItem
        Me.CMTopSelectMenu = New System.Windows.Forms.MenuItem
        Me.CMLastSelectMenu = New System.Windows.Forms.MenuItem
        Me.CMCursorSelectMenu = New System.Windows.Forms.MenuItem
        Me.CMEXCutMenu = New System.Windows.Forms.MenuItem
        Me.CMLeftCutMenu = New System.Windows.Forms.MenuItem
        Me.CMRightCutMenu = New System.Windows.Forms.MenuItem
        Me.CMMiddleCutMenu = New System.Windows.Forms.MenuItem
        Me.CMEXCopyMenu = New System.Windows.Forms.MenuItem
        Me.CMLeftCopyMenu = New System.Windows.Forms.MenuItem
        Me.CMRightCopyMenu = New System.Windows.Forms.MenuItem
        Me.CMMiddleCopyMenu = New System.Windows.Forms.MenuItem
        Me.CMEXPasteMenu = New System.Windows.Forms.MenuItem
        Me.CMLeftPasteMenu = New System.Windows.Forms.MenuItem
        Me.CMRightPasteMenu = New System.Windows.Forms.MenuItem
        Me.CMMiddlePasteMenu = New System.Windows.Forms.MenuItem
        Me.MenuItem28 = New System.Windows.Forms.MenuItem
        Me.CMAddressDoMenu = New System.Windows.Forms.MenuItem
        Me.CMAddressMenu = New System.Windows.Forms.MenuItem
        Me.CMCurAddressMenu = New System.Windows.Forms.MenuItem
        Me.CMWebDoMenu = New System.Windows.Forms.MenuItem
        Me.CMWebMenu = New System.Windows.Forms.MenuItem
        Me.CMCurWebMenu = New System.Windows.Forms.MenuItem
        Me.CMWebHomeMenu = New System.Windows.Forms.MenuItem
        Me.CMMemo2DoMenu = New System.Windows.Forms.MenuItem
        Me.CMMemo2Menu = New System.Windows.Forms.MenuItem
        Me.CMCurMemo2Menu = New System.Windows.Forms.MenuItem
        Me.CMNewMemo2Menu = New System.Windows.Forms.MenuItem
        Me.MenuItem36 = New System.Windows.Forms.MenuItem
        Me.CMCalculateDoMenu = New System.Windows.Forms.MenuItem
        Me.CMCalculateMenu = New System.Windows.Forms.MenuItem
        Me.CMCurCalculateMenu = New System.Windows.Forms.MenuItem
        Me.CMAllCalculateMenu = New System.Windows.Forms.MenuItem
        Me.MenuItem21 = New System.Windows.Forms.MenuItem
        Me.CMExchgMenu = New System.Windows.Forms.MenuItem
        Me.CMLowerMenu = New System.Windows.Forms.MenuItem
        Me.CMUpperMenu = New System.Windows.Forms.MenuItem
        Me.MenuItem29 = New System.Windows.Forms.MenuItem
        Me.CMSnglMenu = New System.Windows.Forms.MenuItem
        Me.CMDblMenu = New System.Windows.Forms.MenuItem
        Me.MenuItem32 = New System.Windows.Forms.MenuItem
        Me.CMTabSpaceMenu = New System.Windows.Forms.MenuItem
        Me.CMReturnSameMenu = New System.Windows.Forms.MenuItem
        Me.MenuItem45 = New System.Windows.Forms.MenuItem
        Me.CMNumberChgMenu = New System.Windows.Forms.MenuItem
        Me.CMAdjustMenu = New System.Windows.Forms.MenuItem
        Me.CMCompRetMenu = New System.Windows.Forms.MenuItem
        Me.CMTermsRetMenu = New System.Windows.Forms.MenuItem
        Me.MenuItem33 = New System.Windows.Forms.MenuItem
        Me.CMIntervalMenu = New System.Windows.Forms.MenuItem
        Me.CMTxtRvsMenu = New System.Windows.Forms.MenuItem
        Me.MenuItem38 = New System.Windows.Forms.MenuItem
        Me.CMAscSortMenu = New System.Windows.Forms.MenuItem
        Me.CMDescSortMenu = New System.Windows.Forms.MenuItem
        Me.CMInsertMenu = New System.Windows.Forms.MenuItem
        Me.CMLeftInsertMenu = New System.Windows.Forms.MenuItem
        Me.CMRightInsertMenu = New System.Windows.Forms.MenuItem
        Me.MenuItem34 = New System.Windows.Forms.MenuItem
        Me.CMInputInsertMenu = New System.Windows.Forms.MenuItem
        Me.CMClipInsertMenu = New System.Windows.Forms.MenuItem
        Me.MenuItem43 = New System.Windows.Forms.MenuItem
        Me.CMDateMenu = New System.Windows.Forms.MenuItem
        Me.CMFileNameMenu = New System.Windows.Forms.MenuItem
        Me.CMRemoveMenu = New System.Windows.Forms.MenuItem
        Me.CMRetRemoveMenu = New System.Windows.Forms.MenuItem
        Me.CMNullLineMenu = New System.Windows.Forms.MenuItem
        Me.CMSameLineMenu = New System.Windows.Forms.MenuItem
        Me.MenuItem35 = New System.Windows.Forms.MenuItem
        Me.CMSpcRemoveMenu = New System.Windows.Forms.MenuItem
        Me.CMLSpcRemoveMenu = New System.Windows.Forms.MenuItem
        Me.CMRSpcRemoveMenu = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.CMClipDeleteMenu = New System.Windows.Forms.MenuItem
        Me.PrintDocument = New System.Drawing.Printing.PrintDocument
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog
        Me.FontDialog = New System.Windows.Forms.FontDialog
        Me.ColorDialog = New System.Windows.Forms.ColorDialog
        Me.PageSetupDialog = New System.Windows.Forms.PageSetupDialog
        Me.NotifyIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.IconContextMenu = New System.Windows.Forms.ContextMenu
        Me.CMWebHomeNewMenu = New System.Windows.Forms.MenuItem
        Me.CMMemo2NewMenu = New System.Windows.Forms.MenuItem
        Me.MenuItem47 = New System.Windows.Forms.MenuItem
        Me.CMDispMenu = New System.Windows.Forms.MenuItem
        Me.CMVerMenu = New System.Windows.Forms.MenuItem
        Me.MenuItem46 = New System.Windows.Forms.MenuItem
        Me.CMFinMenu = New System.Windows.Forms.MenuItem
        Me.MainToolBar = New System.Windows.Forms.ToolBar
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.Main1ToolBarButton = New System.Windows.Forms.ToolBarButton
        Me.Main2ToolBarButton = New System.Windows.Forms.ToolBarButton
        Me.Main3ToolBarButton = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
        Me.Main4ToolBarButton = New System.Windows.Forms.ToolBarButton
        Me.Main5ToolBarButton = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton
        Me.Main6ToolBarButton = New System.Windows.Forms.ToolBarButton
        Me.Main7ToolBarButton = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton5 = New System.Windows.Forms.ToolBarButton
        Me.Main8ToolBarButton = New System.Windows.Forms.ToolBarButton
        Me.Main9ToolBarButton = New System.Windows.Forms.ToolBarButton
        Me.Main10ToolBarButton = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton7 = New System.Windows.Forms.ToolBarButton
        Me.Main11ToolBarButton = New System.Windows.Forms.ToolBarButton
        Me.Main12ToolBarButton = New System.Windows.Forms.ToolBarButton
        Me.Main13ToolBarButton = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton8 = New System.Windows.Forms.ToolBarButton
        Me.Main1AToolBarButton = New System.Windows.Forms.ToolBarButton
        Me.Main1BToolBarButton = New System.Windows.Forms.ToolBarButton
        Me.Main19ToolBarButton = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton9 = New System.Windows.Forms.ToolBarButton
        Me.Main18ToolBarButton = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton13 = New System.Windows.Forms.ToolBarButton
        Me.Main15ToolBarButton = New System.Windows.Forms.ToolBarButton
        Me.Main16ToolBarButton = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton
        Me.Main17ToolBarButton = New System.Windows.Forms.ToolBarButton
        Me.Main14ToolBarButton = New System.Windows.Forms.ToolBarButton
        Me.MainImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.SubToolBar1 = New System.Windows.Forms.ToolBar
        Me.ToolBarButton11 = New System.Windows.Forms.ToolBarButton
        Me.Sub11ToolBarButton = New System.Windows.Forms.ToolBarButton
        Me.Sub12ToolBarButton = New System.Windows.Forms.ToolBarButton
        Me.Sub1MToolBarButton = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton12 = New System.Windows.Forms.ToolBarButton
        Me.Sub13ToolBarButton = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton15 = New System.Windows.Forms.ToolBarButton
        Me.Sub14ToolBarButton = New System.Windows.Forms.ToolBarButton
        Me.Sub15ToolBarButton = New System.Windows.Forms.ToolBarButton
        Me.Sub16ToolBarButton = New System.Windows.Forms.ToolBarButton
        Me.Sub17ToolBarButton = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton17 = New System.Windows.Forms.ToolBarButton
        Me.Sub18ToolBarButton = New System.Windows.Forms.ToolBarButton
        Me.Sub19ToolBarButton = New System.Windows.Forms.ToolBarButton
        Me.Sub1AToolBarButton = New System.Windows.Forms.ToolBarButton
        Me.Sub1BToolBarButton = New System.Windows.Forms.ToolBarButton
        Me.Sub1CToolBarButton = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton19 = New System.Windows.Forms.ToolBarButton
        Me.Sub1DToolBarButton = New System.Windows.Forms.ToolBarButton
        Me.Sub1EToolBarButton = New System.Windows.Forms.ToolBarButton
        Me.Sub1LToolBarButton = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton21 = New System.Windows.Forms.ToolBarButton
        Me.Sub1FToolBarButton = New System.Windows.Forms.ToolBarButton
        Me.Sub1GToolBarButton = New System.Windows.Forms.ToolBarButton
        Me.Sub1HToolBarButton = New System.Windows.Forms.ToolBarButton
        Me.Sub1IToolBarButton = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton6 = New System.Windows.Forms.ToolBarButton
        Me.Sub1JToolBarButton = New System.Windows.Forms.ToolBarButton
        Me.Sub1KToolBarButton = New System.Windows.Forms.ToolBarButton
        Me.SubImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.MainStatusBar = New System.Windows.Forms.StatusBar
        Me.MemoTabControl = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.TabPage7 = New System.Windows.Forms.TabPage
        Me.TabPage8 = New System.Windows.Forms.TabPage
        Me.TabPage9 = New System.Windows.Forms.TabPage
        Me.TabPage10 = New System.Windows.Forms.TabPage
        Me.MemoTabControl.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu
        '
        Me.MainMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.FileMenu, Me.EditMenu, Me.SearchMenu, Me.ViewMenu, Me.WindowMenu, Me.FuncMenu, Me.OtherMenu})
        '
        'FileMenu
        '
        Me.FileMenu.Index = 0
        Me.FileMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.NewMenu, Me.FileMenuLine1, Me.OpenMenu, Me.ReOpenMenu, Me.HistoryOpenMenu, Me.FileMenuLine2, Me.OverwriteMenu, Me.SaveMenu, Me.FileMenuLine3, Me.CodeModeMenu, Me.BinModeMenu, Me.FileMenuLine4, Me.PageSetMenu, Me.PreViewMenu, Me.PrintMenu, Me.FileMenuLine5, Me.CloseMenu})
        Me.FileMenu.Text = "ファイル(&F)"
        '
        'NewMenu
        '
        Me.NewMenu.Index = 0
        Me.NewMenu.Shortcut = System.Windows.Forms.Shortcut.CtrlN
        Me.NewMenu.Text = "新規(&N)"
        '
        'FileMenuLine1
        '
        Me.FileMenuLine1.Index = 1
        Me.FileMenuLine1.Text = "-"
        '
        'OpenMenu
        '
        Me.OpenMenu.Index = 2
        Me.OpenMenu.Shortcut = System.Windows.Forms.Shortcut.CtrlO
        Me.OpenMenu.Text = "開く(&O)"
        '
        'ReOpenMenu
        '
        Me.ReOpenMenu.Index = 3
        Me.ReOpenMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ReDefaultOpenMenu, Me.ReJISOpenMenu, Me.ReUTF7OpenMenu, Me.ReUTF8OpenMenu, Me.ReEUCOpenMenu, Me.ReUTF16OpenMenu, Me.MenuItem17, Me.ReBinOpenMenu, Me.MenuItem50, Me.RePartReadBeforeMenu, Me.RePartReadAfterMenu, Me.RePartReadClearMenu})
        Me.ReOpenMenu.Text = "再読込(&L)"
        '
        'ReDefaultOpenMenu
        '
        Me.ReDefaultOpenMenu.Index = 0
        Me.ReDefaultOpenMenu.Text = "Shift-JIS(&D)"
        '
        'ReJISOpenMenu
        '
        Me.ReJISOpenMenu.Index = 1
        Me.ReJISOpenMenu.Text = "JIS(&I)"
        '
        'ReUTF7OpenMenu
        '
        Me.ReUTF7OpenMenu.Index = 2
        Me.ReUTF7OpenMenu.Text = "UTF-7(&T)"
        '
        'ReUTF8OpenMenu
        '
        Me.ReUTF8OpenMenu.Index = 3
        Me.ReUTF8OpenMenu.Text = "UTF-8(&U)"
        '
        'ReEUCOpenMenu
        '
        Me.ReEUCOpenMenu.Index = 4
        Me.ReEUCOpenMenu.Text = "EUC(&E)"
        '
        'ReUTF16OpenMenu
        '
        Me.ReUTF16OpenMenu.Index = 5
        Me.ReUTF16OpenMenu.Text = "UTF-16(&A)"
        '
        'MenuItem17
        '
        Me.MenuItem17.Index = 6
        Me.MenuItem17.Text = "-"
        '
        'ReBinOpenMenu
        '
        Me.ReBinOpenMenu.Index = 7
        Me.ReBinOpenMenu.Text = "バイナリ(&B)"
        '
        'MenuItem50
        '
        Me.MenuItem50.Index = 8
        Me.MenuItem50.Text = "-"
        '
        'RePartReadBeforeMenu
        '
        Me.RePartReadBeforeMenu.Index = 9
        Me.RePartReadBeforeMenu.Shortcut = System.Windows.Forms.Shortcut.CtrlF5
        Me.RePartReadBeforeMenu.Text = "部分読込－前頁(&R)"
        '
        'RePartReadAfterMenu
        '
        Me.RePartReadAfterMenu.Index = 10
        Me.RePartReadAfterMenu.Shortcut = System.Windows.Forms.Shortcut.F5
        Me.RePartReadAfterMenu.Text = "部分読込－次頁(&N)"
        '
        'RePartReadClearMenu
        '
        Me.RePartReadClearMenu.Index = 11
        Me.RePartReadClearMenu.Text = "部分読込－クリア(&C)"
        '
        'HistoryOpenMenu
        '
        Me.HistoryOpenMenu.Index = 4
        Me.HistoryOpenMenu.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftL
        Me.HistoryOpenMenu.Text = "履歴を開く(&H)"
        '
        'FileMenuLine2
        '
        Me.FileMenuLine2.Index = 5
        Me.FileMenuLine2.Text = "-"
        '
        'OverwriteMenu
        '
        Me.OverwriteMenu.Index = 6
        Me.OverwriteMenu.Shortcut = System.Windows.Forms.Shortcut.CtrlS
        Me.OverwriteMenu.Text = "上書き保存(&S)"
        '
        'SaveMenu
        '
        Me.SaveMenu.Index = 7
        Me.SaveMenu.Text = "名前を付けて保存(&A)"
        '
        'FileMenuLine3
        '
        Me.FileMenuLine3.Index = 8
        Me.FileMenuLine3.Text = "-"
        '
        'CodeModeMenu
        '
        Me.CodeModeMenu.Index = 9
        Me.CodeModeMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.JISOpenMenu, Me.UTF7OpenMenu, Me.UTF8OpenMenu, Me.EUCOpenMenu, Me.UTF16OpenMenu, Me.MenuItem3, Me.JISSaveMenu, Me.UTF7SaveMenu, Me.UTF8SaveMenu, Me.EUCSaveMenu, Me.UTF16SaveMenu})
        Me.CodeModeMenu.Text = "文字コード指定(&D)"
        '
        'JISOpenMenu
        '
        Me.JISOpenMenu.Index = 0
        Me.JISOpenMenu.Text = "JIS 開く(&I)"
        '
        'UTF7OpenMenu
        '
        Me.UTF7OpenMenu.Index = 1
        Me.UTF7OpenMenu.Text = "UTF-7 開く(&T)"
        '
        'UTF8OpenMenu
        '
        Me.UTF8OpenMenu.Index = 2
        Me.UTF8OpenMenu.Text = "UTF-8 開く(&V)"
        '
        'EUCOpenMenu
        '
        Me.EUCOpenMenu.Index = 3
        Me.EUCOpenMenu.Text = "EUC 開く(&D)"
        '
        'UTF16OpenMenu
        '
        Me.UTF16OpenMenu.Index = 4
        Me.UTF16OpenMenu.Text = "UTF-16 開く(&A)"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 5
        Me.MenuItem3.Text = "-"
        '
        'JISSaveMenu
        '
        Me.JISSaveMenu.Index = 6
        Me.JISSaveMenu.Text = "JIS 保存(&J)"
        '
        'UTF7SaveMenu
        '
        Me.UTF7SaveMenu.Index = 7
        Me.UTF7SaveMenu.Text = "UTF-7 保存(&U)"
        '
        'UTF8SaveMenu
        '
        Me.UTF8SaveMenu.Index = 8
        Me.UTF8SaveMenu.Text = "UTF-8 保存(&W)"
        '
        'EUCSaveMenu
        '
        Me.EUCSaveMenu.Index = 9
        Me.EUCSaveMenu.Text = "EUC 保存(&E)"
        '
        'UTF16SaveMenu
        '
        Me.UTF16SaveMenu.Index = 10
        Me.UTF16SaveMenu.Text = "UTF-16 保存(&B)"
        '
        'BinModeMenu
        '
        Me.BinModeMenu.Index = 10
        Me.BinModeMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.BinOpenMenu, Me.BinSaveMenu})
        Me.BinModeMenu.Text = "バイナリモード(&B)"
        '
        'BinOpenMenu
        '
        Me.BinOpenMenu.Index = 0
        Me.BinOpenMenu.Text = "開く(&O)"
        '
        'BinSaveMenu
        '
        Me.BinSaveMenu.Index = 1
        Me.BinSaveMenu.Text = "保存(&S)"
        '
        'FileMenuLine4
        '
        Me.FileMenuLine4.Index = 11
        Me.FileMenuLine4.Text = "-"
        '
        'PageSetMenu
        '
        Me.PageSetMenu.Index = 12
        Me.PageSetMenu.Text = "ページ設定(&U)"
        '
        'PreViewMenu
        '
        Me.PreViewMenu.Index = 13
        Me.PreViewMenu.Shortcut = System.Windows.Forms.Shortcut.CtrlP
        Me.PreViewMenu.Text = "印刷プレビュー(&V)"
        '
        'PrintMenu
        '
        Me.PrintMenu.Index = 14
        Me.PrintMenu.Text = "印刷(&P)"
        '
        'FileMenuLine5
        '
        Me.FileMenuLine5.Index = 15
        Me.FileMenuLine5.Text = "-"
        '
        'CloseMenu
        '
        Me.CloseMenu.Index = 16
        Me.CloseMenu.Text = "終了(&X)"
        '
        'EditMenu
        '
        Me.EditMenu.Index = 1
        Me.EditMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.UndoMenu, Me.RedoMenu, Me.EditMenuLine1, Me.SelectMenu, Me.CutMenu, Me.CopyMenu, Me.PasteMenu, Me.EditMenuLine2, Me.EXUndoMenu, Me.EditMenuLine3, Me.EXSelectMenu, Me.EXCutMenu, Me.EXCopyMenu, Me.EXPasteMenu, Me.EditMenuLine4, Me.RectangleMenu})
        Me.EditMenu.Text = "編集(&E)"
        '
        'UndoMenu
        '
        Me.UndoMenu.Index = 0
        Me.UndoMenu.Shortcut = System.Windows.Forms.Shortcut.CtrlZ
        Me.UndoMenu.Text = "元に戻す(&U)"
        '
        'RedoMenu
        '
        Me.RedoMenu.Index = 1
        Me.RedoMenu.Shortcut = System.Windows.Forms.Shortcut.CtrlY
        Me.RedoMenu.Text = "やり直し(&G)"
        '
        'EditMenuLine1
        '
        Me.EditMenuLine1.Index = 2
        Me.EditMenuLine1.Text = "-"
        '
        'SelectMenu
        '
        Me.SelectMenu.Index = 3
        Me.SelectMenu.Shortcut = System.Windows.Forms.Shortcut.CtrlA
        Me.SelectMenu.Text = "すべて選択(&A)"
        '
        'CutMenu
        '
        Me.CutMenu.Enabled = False
        Me.CutMenu.Index = 4
        Me.CutMenu.Shortcut = System.Windows.Forms.Shortcut.CtrlX
        Me.CutMenu.Text = "切り取り(&X)"
        '
        'CopyMenu
        '
        Me.CopyMenu.Enabled = False
        Me.CopyMenu.Index = 5
        Me.CopyMenu.Shortcut = System.Windows.Forms.Shortcut.CtrlC
        Me.CopyMenu.Text = "コピー(&C)"
        '
        'PasteMenu
        '
        Me.PasteMenu.Index = 6
        Me.PasteMenu.Shortcut = System.Windows.Forms.Shortcut.CtrlV
        Me.PasteMenu.Text = "貼り付け(&V)"
        '
        'EditMenuLine2
        '
        Me.EditMenuLine2.Index = 7
        Me.EditMenuLine2.Text = "-"
        '
        'EXUndoMenu
        '
        Me.EXUndoMenu.Index = 8
        Me.EXUndoMenu.Shortcut = System.Windows.Forms.Shortcut.CtrlU
        Me.EXUndoMenu.Text = "拡張_元に戻す(&R)"
        '
        'EditMenuLine3
        '
        Me.EditMenuLine3.Index = 9
        Me.EditMenuLine3.Text = "-"
        '
        'EXSelectMenu
        '
        Me.EXSelectMenu.Index = 10
        Me.EXSelectMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.TopSelectMenu, Me.LastSelectMenu, Me.CursorSelectMenu})
        Me.EXSelectMenu.Text = "拡張_選択(&B)"
        '
        'TopSelectMenu
        '
        Me.TopSelectMenu.Index = 0
        Me.TopSelectMenu.Text = "先頭まで(&T)"
        '
        'LastSelectMenu
        '
        Me.LastSelectMenu.Index = 1
        Me.LastSelectMenu.Text = "末尾まで(&L)"
        '
        'CursorSelectMenu
        '
        Me.CursorSelectMenu.Index = 2
        Me.CursorSelectMenu.Shortcut = System.Windows.Forms.Shortcut.CtrlJ
        Me.CursorSelectMenu.Text = "指定位置まで(&P)"
        '
        'EXCutMenu
        '
        Me.EXCutMenu.Index = 11
        Me.EXCutMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.LeftCutMenu, Me.RightCutMenu, Me.MiddleCutMenu})
        Me.EXCutMenu.Text = "拡張_切り取り(&Y)"
        '
        'LeftCutMenu
        '
        Me.LeftCutMenu.Enabled = False
        Me.LeftCutMenu.Index = 0
        Me.LeftCutMenu.Text = "左端から(&H)"
        '
        'RightCutMenu
        '
        Me.RightCutMenu.Enabled = False
        Me.RightCutMenu.Index = 1
        Me.RightCutMenu.Text = "右端から(&M)"
        '
        'MiddleCutMenu
        '
        Me.MiddleCutMenu.Enabled = False
        Me.MiddleCutMenu.Index = 2
        Me.MiddleCutMenu.Text = "指定位置間(&P)"
        '
        'EXCopyMenu
        '
        Me.EXCopyMenu.Index = 12
        Me.EXCopyMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.LeftCopyMenu, Me.RightCopyMenu, Me.MiddleCopyMenu})
        Me.EXCopyMenu.Text = "拡張_コピー(&D)"
        '
        'LeftCopyMenu
        '
        Me.LeftCopyMenu.Enabled = False
        Me.LeftCopyMenu.Index = 0
        Me.LeftCopyMenu.Text = "左端から(&H)"
        '
        'RightCopyMenu
        '
        Me.RightCopyMenu.Enabled = False
        Me.RightCopyMenu.Index = 1
        Me.RightCopyMenu.Text = "右端から(&M)"
        '
        'MiddleCopyMenu
        '
        Me.MiddleCopyMenu.Enabled = False
        Me.MiddleCopyMenu.Index = 2
        Me.MiddleCopyMenu.Text = "指定位置間(&P)"
        '
        'EXPasteMenu
        '
        Me.EXPasteMenu.Index = 13
        Me.EXPasteMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.LeftPasteMenu, Me.RightPasteMenu, Me.MiddlePasteMenu})
        Me.EXPasteMenu.Text = "拡張_貼り付け(&W)"
        '
        'LeftPasteMenu
        '
        Me.LeftPasteMenu.Index = 0
        Me.LeftPasteMenu.Text = "左端に(&H)"
        '
        'RightPasteMenu
        '
        Me.RightPasteMenu.Index = 1
        Me.RightPasteMenu.Text = "右端に(&M)"
        '
        'MiddlePasteMenu
        '
        Me.MiddlePasteMenu.Index = 2
        Me.MiddlePasteMenu.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftV
        Me.MiddlePasteMenu.Text = "現カーソル位置(&N)"
        '
        'EditMenuLine4
        '
        Me.EditMenuLine4.Index = 14
        Me.EditMenuLine4.Text = "-"
        '
        'RectangleMenu
        '
        Me.RectangleMenu.Index = 15
        Me.RectangleMenu.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftU
        Me.RectangleMenu.Text = "矩形編集開始(&S)"
        '
        'SearchMenu
        '
        Me.SearchMenu.Index = 2
        Me.SearchMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.LookMenu, Me.NextMenu, Me.BackMenu, Me.SearchMenuLine1, Me.ReplaceMenu, Me.SearchMenuLine2, Me.SamplingMenu, Me.CompareMenu, Me.SearchMenuLine3, Me.CursorMenu, Me.SearchMenuLine4, Me.GrepSearchMenu, Me.FileSearchMenu})
        Me.SearchMenu.Text = "検索(&S)"
        '
        'LookMenu
        '
        Me.LookMenu.Index = 0
        Me.LookMenu.Shortcut = System.Windows.Forms.Shortcut.CtrlF
        Me.LookMenu.Text = "検索(&L)"
        '
        'NextMenu
        '
        Me.NextMenu.Index = 1
        Me.NextMenu.Shortcut = System.Windows.Forms.Shortcut.CtrlG
        Me.NextMenu.Text = "次を検索(&N)"
        '
        'BackMenu
        '
        Me.BackMenu.Index = 2
        Me.BackMenu.Shortcut = System.Windows.Forms.Shortcut.CtrlB
        Me.BackMenu.Text = "前を検索(&B)"
        '
        'SearchMenuLine1
        '
        Me.SearchMenuLine1.Index = 3
        Me.SearchMenuLine1.Text = "-"
        '
        'ReplaceMenu
        '
        Me.ReplaceMenu.Index = 4
        Me.ReplaceMenu.Shortcut = System.Windows.Forms.Shortcut.CtrlR
        Me.ReplaceMenu.Text = "置換(&R)"
        '
        'SearchMenuLine2
        '
        Me.SearchMenuLine2.Index = 5
        Me.SearchMenuLine2.Text = "-"
        '
        'SamplingMenu
        '
        Me.SamplingMenu.Index = 6
        Me.SamplingMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.HoldMenu, Me.NoHoldMenu})
        Me.SamplingMenu.Text = "抽出(&G)"
        '
        'HoldMenu
        '
        Me.HoldMenu.Index = 0
        Me.HoldMenu.Text = "含む(&H)"
        '
        'NoHoldMenu
        '
        Me.NoHoldMenu.Index = 1
        Me.NoHoldMenu.Text = "含まない(&N)"
        '
        'CompareMenu
        '
        Me.CompareMenu.Index = 7
        Me.CompareMenu.Text = "比較(&H)"
        '
        'SearchMenuLine3
        '
        Me.SearchMenuLine3.Index = 8
        Me.SearchMenuLine3.Text = "-"
        '
        'CursorMenu
        '
        Me.CursorMenu.Index = 9
        Me.CursorMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.FirstMenu, Me.LastMenu, Me.ReservedMenu, Me.CursorJumpMenu})
        Me.CursorMenu.Text = "カーソル移動(&I)"
        '
        'FirstMenu
        '
        Me.FirstMenu.Index = 0
        Me.FirstMenu.Shortcut = System.Windows.Forms.Shortcut.CtrlT
        Me.FirstMenu.Text = "先頭へ(&T)"
        '
        'LastMenu
        '
        Me.LastMenu.Index = 1
        Me.LastMenu.Shortcut = System.Windows.Forms.Shortcut.CtrlL
        Me.LastMenu.Text = "末尾へ(&L)"
        '
        'ReservedMenu
        '
        Me.ReservedMenu.Index = 2
        Me.ReservedMenu.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftJ
        Me.ReservedMenu.Text = "指定行へ(&R)"
        '
        'CursorJumpMenu
        '
        Me.CursorJumpMenu.Index = 3
        Me.CursorJumpMenu.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftB
        Me.CursorJumpMenu.Text = "指定位置へ(&C)"
        '
        'SearchMenuLine4
        '
        Me.SearchMenuLine4.Index = 10
        Me.SearchMenuLine4.Text = "-"
        '
        'GrepSearchMenu
        '
        Me.GrepSearchMenu.Index = 11
        Me.GrepSearchMenu.Shortcut = System.Windows.Forms.Shortcut.F3
        Me.GrepSearchMenu.Text = "Ｇｒｅｐ検索(&F)"
        '
        'FileSearchMenu
        '
        Me.FileSearchMenu.Index = 12
        Me.FileSearchMenu.Shortcut = System.Windows.Forms.Shortcut.CtrlF3
        Me.FileSearchMenu.Text = "ファイル検索(&K)"
        '
        'ViewMenu
        '
        Me.ViewMenu.Index = 3
        Me.ViewMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.FrontMenu, Me.RetMenu, Me.ViewMenuLine1, Me.SizeMenu, Me.WdNumMenu, Me.ViewMenuLine2, Me.CursorPosMenu, Me.LineNumberMenu, Me.ViewMenuLine3, Me.FormatMenu, Me.FormatHistoryMenu, Me.ViewMenuLine4, Me.ViewPercentMenu, Me.SubToolBarDispOnOffMenu, Me.TabDispOnOffMenu})
        Me.ViewMenu.Text = "表示(&V)"
        '
        'FrontMenu
        '
        Me.FrontMenu.Index = 0
        Me.FrontMenu.Text = "常に最前面(&F)"
        '
        'RetMenu
        '
        Me.RetMenu.Index = 1
        Me.RetMenu.Text = "折り返し(&R)"
        '
        'ViewMenuLine1
        '
        Me.ViewMenuLine1.Index = 2
        Me.ViewMenuLine1.Text = "-"
        '
        'SizeMenu
        '
        Me.SizeMenu.Enabled = False
        Me.SizeMenu.Index = 3
        Me.SizeMenu.Text = "サイズ(&S)"
        '
        'WdNumMenu
        '
        Me.WdNumMenu.Enabled = False
        Me.WdNumMenu.Index = 4
        Me.WdNumMenu.Text = "文字数(&N)"
        '
        'ViewMenuLine2
        '
        Me.ViewMenuLine2.Index = 5
        Me.ViewMenuLine2.Text = "-"
        '
        'CursorPosMenu
        '
        Me.CursorPosMenu.Index = 6
        Me.CursorPosMenu.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftP
        Me.CursorPosMenu.Text = "カーソル位置(&P)"
        '
        'LineNumberMenu
        '
        Me.LineNumberMenu.Index = 7
        Me.LineNumberMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.SetLineMenu, Me.CancelLineMenu})
        Me.LineNumberMenu.Text = "行番号(&L)"
        '
        'SetLineMenu
        '
        Me.SetLineMenu.Index = 0
        Me.SetLineMenu.Shortcut = System.Windows.Forms.Shortcut.F4
        Me.SetLineMenu.Text = "設定(&S)"
        '
        'CancelLineMenu
        '
        Me.CancelLineMenu.Index = 1
        Me.CancelLineMenu.Shortcut = System.Windows.Forms.Shortcut.CtrlF4
        Me.CancelLineMenu.Text = "解除(&C)"
        '
        'ViewMenuLine3
        '
        Me.ViewMenuLine3.Index = 8
        Me.ViewMenuLine3.Text = "-"
        '
        'FormatMenu
        '
        Me.FormatMenu.Index = 9
        Me.FormatMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.FontMenu, Me.WdClrMenu, Me.BgClrMenu, Me.MenuItem30, Me.DefaultFormatMenu})
        Me.FormatMenu.Text = "書式設定(&M)"
        '
        'FontMenu
        '
        Me.FontMenu.Index = 0
        Me.FontMenu.Text = "フォント(&F)"
        '
        'WdClrMenu
        '
        Me.WdClrMenu.Index = 1
        Me.WdClrMenu.Text = "文字色(&W)"
        '
        'BgClrMenu
        '
        Me.BgClrMenu.Index = 2
        Me.BgClrMenu.Text = "背景色(&B)"
        '
        'MenuItem30
        '
        Me.MenuItem30.Index = 3
        Me.MenuItem30.Text = "-"
        '
        'DefaultFormatMenu
        '
        Me.DefaultFormatMenu.Index = 4
        Me.DefaultFormatMenu.Text = "デフォルト書式(&D)"
        '
        'FormatHistoryMenu
        '
        Me.FormatHistoryMenu.Index = 10
        Me.FormatHistoryMenu.Text = "書式履歴(&H)"
        '
        'ViewMenuLine4
        '
        Me.ViewMenuLine4.Index = 11
        Me.ViewMenuLine4.Text = "-"
        '
        'ViewPercentMenu
        '
        Me.ViewPercentMenu.Index = 12
        Me.ViewPercentMenu.Text = "透過度(&T)"
        '
        'SubToolBarDispOnOffMenu
        '
        Me.SubToolBarDispOnOffMenu.Checked = True
        Me.SubToolBarDispOnOffMenu.Index = 13
        Me.SubToolBarDispOnOffMenu.Text = "サブツールバー表示(&O)"
        '
        'TabDispOnOffMenu
        '
        Me.TabDispOnOffMenu.Checked = True
        Me.TabDispOnOffMenu.Index = 14
        Me.TabDispOnOffMenu.Text = "めもタブ表示(&Q)"
        '
        'WindowMenu
        '
        Me.WindowMenu.Index = 4
        Me.WindowMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.No1Menu, Me.No2Menu, Me.No3Menu, Me.No4Menu, Me.No5Menu, Me.No6Menu, Me.No7Menu, Me.No8Menu, Me.No9Menu, Me.No10Menu, Me.WindowMenuLine1, Me.AllWindowMenu, Me.WindowMenuLine2, Me.WindowSwapMenu, Me.WindowMenuLine3, Me.BeforeWndwMoveMenu, Me.AfterWndwMoveMenu})
        Me.WindowMenu.Text = "ウィンドウ(&W)"
        '
        'No1Menu
        '
        Me.No1Menu.Enabled = False
        Me.No1Menu.Index = 0
        Me.No1Menu.Shortcut = System.Windows.Forms.Shortcut.Ctrl1
        Me.No1Menu.Text = "第１面(&1)"
        '
        'No2Menu
        '
        Me.No2Menu.Index = 1
        Me.No2Menu.Shortcut = System.Windows.Forms.Shortcut.Ctrl2
        Me.No2Menu.Text = "第２面(&2)"
        '
        'No3Menu
        '
        Me.No3Menu.Index = 2
        Me.No3Menu.Shortcut = System.Windows.Forms.Shortcut.Ctrl3
        Me.No3Menu.Text = "第３面(&3)"
        '
        'No4Menu
        '
        Me.No4Menu.Index = 3
        Me.No4Menu.Shortcut = System.Windows.Forms.Shortcut.Ctrl4
        Me.No4Menu.Text = "第４面(&4)"
        '
        'No5Menu
        '
        Me.No5Menu.Index = 4
        Me.No5Menu.Shortcut = System.Windows.Forms.Shortcut.Ctrl5
        Me.No5Menu.Text = "第５面(&5)"
        '
        'No6Menu
        '
        Me.No6Menu.Index = 5
        Me.No6Menu.Shortcut = System.Windows.Forms.Shortcut.Ctrl6
        Me.No6Menu.Text = "第６面(&6)"
        '
        'No7Menu
        '
        Me.No7Menu.Index = 6
        Me.No7Menu.Shortcut = System.Windows.Forms.Shortcut.Ctrl7
        Me.No7Menu.Text = "第７面(&7)"
        '
        'No8Menu
        '
        Me.No8Menu.Index = 7
        Me.No8Menu.Shortcut = System.Windows.Forms.Shortcut.Ctrl8
        Me.No8Menu.Text = "第８面(&8)"
        '
        'No9Menu
        '
        Me.No9Menu.Index = 8
        Me.No9Menu.Shortcut = System.Windows.Forms.Shortcut.Ctrl9
        Me.No9Menu.Text = "第９面(&9)"
        '
        'No10Menu
        '
        Me.No10Menu.Index = 9
        Me.No10Menu.Shortcut = System.Windows.Forms.Shortcut.Ctrl0
        Me.No10Menu.Text = "第10面(&0)"
        '
        'WindowMenuLine1
        '
        Me.WindowMenuLine1.Index = 10
        Me.WindowMenuLine1.Text = "-"
        '
        'AllWindowMenu
        '
        Me.AllWindowMenu.Index = 11
        Me.AllWindowMenu.Shortcut = System.Windows.Forms.Shortcut.CtrlQ
        Me.AllWindowMenu.Text = "全面内容一覧表示(&Q)"
        '
        'WindowMenuLine2
        '
        Me.WindowMenuLine2.Index = 12
        Me.WindowMenuLine2.Text = "-"
        '
        'WindowSwapMenu
        '
        Me.WindowSwapMenu.Index = 13
        Me.WindowSwapMenu.Shortcut = System.Windows.Forms.Shortcut.CtrlM
        Me.WindowSwapMenu.Text = "面入替(&S)"
        '
        'WindowMenuLine3
        '
        Me.WindowMenuLine3.Index = 14
        Me.WindowMenuLine3.Text = "-"
        '
        'BeforeWndwMoveMenu
        '
        Me.BeforeWndwMoveMenu.Index = 15
        Me.BeforeWndwMoveMenu.Shortcut = System.Windows.Forms.Shortcut.AltLeftArrow
        Me.BeforeWndwMoveMenu.Text = "前の面へ(&B)"
        '
        'AfterWndwMoveMenu
        '
        Me.AfterWndwMoveMenu.Index = 16
        Me.AfterWndwMoveMenu.Shortcut = System.Windows.Forms.Shortcut.AltRightArrow
        Me.AfterWndwMoveMenu.Text = "次の面へ(&N)"
        '
        'FuncMenu
        '
        Me.FuncMenu.Index = 5
        Me.FuncMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.AddressDoMenu, Me.WebDoMenu, Me.Memo2DoMenu, Me.FuncMenuLine1, Me.CalculateDoMenu, Me.FuncMenuLine2, Me.ExchgMenu, Me.AdjustMenu, Me.InsertMenu, Me.RemoveMenu, Me.FuncMenuLine3, Me.EncodeMenu, Me.DecodeMenu, Me.FuncMenuLine4, Me.FileOperateMenu, Me.SendKeyMenu})
        Me.FuncMenu.Text = "機能(&T)"
        '
        'AddressDoMenu
        '
        Me.AddressDoMenu.Index = 0
        Me.AddressDoMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.AddressMenu, Me.CurAddressMenu})
        Me.AddressDoMenu.Text = "関連付け起動(&A)"
        '
        'AddressMenu
        '
        Me.AddressMenu.Enabled = False
        Me.AddressMenu.Index = 0
        Me.AddressMenu.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftA
        Me.AddressMenu.Text = "選択部分(&A)"
        '
        'CurAddressMenu
        '
        Me.CurAddressMenu.Index = 1
        Me.CurAddressMenu.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftZ
        Me.CurAddressMenu.Text = "カーソル行(&Z)"
        '
        'WebDoMenu
        '
        Me.WebDoMenu.Index = 1
        Me.WebDoMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.WebMenu, Me.CurWebMenu, Me.WebHomeMenu})
        Me.WebDoMenu.Text = "Ｗｅｂ起動(&W)"
        '
        'WebMenu
        '
        Me.WebMenu.Enabled = False
        Me.WebMenu.Index = 0
        Me.WebMenu.Shortcut = System.Windows.Forms.Shortcut.CtrlW
        Me.WebMenu.Text = "選択部分(&A)"
        '
        'CurWebMenu
        '
        Me.CurWebMenu.Index = 1
        Me.CurWebMenu.Text = "カーソル行(&Z)"
        '
        'WebHomeMenu
        '
        Me.WebHomeMenu.Index = 2
        Me.WebHomeMenu.Shortcut = System.Windows.Forms.Shortcut.CtrlH
        Me.WebHomeMenu.Text = "ホーム(&H)"
        '
        'Memo2DoMenu
        '
        Me.Memo2DoMenu.Index = 2
        Me.Memo2DoMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Memo2Menu, Me.CurMemo2Menu, Me.NewMemo2Menu})
        Me.Memo2DoMenu.Text = "めもめも起動(&M)"
        '
        'Memo2Menu
        '
        Me.Memo2Menu.Enabled = False
        Me.Memo2Menu.Index = 0
        Me.Memo2Menu.Shortcut = System.Windows.Forms.Shortcut.CtrlF2
        Me.Memo2Menu.Text = "選択部分(&A)"
        '
        'CurMemo2Menu
        '
        Me.CurMemo2Menu.Index = 1
        Me.CurMemo2Menu.Shortcut = System.Windows.Forms.Shortcut.F2
        Me.CurMemo2Menu.Text = "カーソル行(&Z)"
        '
        'NewMemo2Menu
        '
        Me.NewMemo2Menu.Index = 2
        Me.NewMemo2Menu.Text = "新規(&N)"
        '
        'FuncMenuLine1
        '
        Me.FuncMenuLine1.Index = 3
        Me.FuncMenuLine1.Text = "-"
        '
        'CalculateDoMenu
        '
        Me.CalculateDoMenu.Index = 4
        Me.CalculateDoMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CalculateMenu, Me.CurCalculateMenu, Me.AllCalculateMenu})
        Me.CalculateDoMenu.Text = "簡易計算(&K)"
        '
        'CalculateMenu
        '
        Me.CalculateMenu.Enabled = False
        Me.CalculateMenu.Index = 0
        Me.CalculateMenu.Shortcut = System.Windows.Forms.Shortcut.CtrlK
        Me.CalculateMenu.Text = "選択部分(&C)"
        '
        'CurCalculateMenu
        '
        Me.CurCalculateMenu.Index = 1
        Me.CurCalculateMenu.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftC
        Me.CurCalculateMenu.Text = "カーソル行(&Z)"
        '
        'AllCalculateMenu
        '
        Me.AllCalculateMenu.Index = 2
        Me.AllCalculateMenu.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftN
        Me.AllCalculateMenu.Text = "カーソル以降(&A)"
        '
        'FuncMenuLine2
        '
        Me.FuncMenuLine2.Index = 5
        Me.FuncMenuLine2.Text = "-"
        '
        'ExchgMenu
        '
        Me.ExchgMenu.Index = 6
        Me.ExchgMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.LowerMenu, Me.UpperMenu, Me.MenuItem12, Me.SnglMenu, Me.DblMenu, Me.MenuItem19, Me.TabSpaceMenu, Me.ReturnSameMenu, Me.MenuItem44, Me.NumberChgMenu})
        Me.ExchgMenu.Text = "変換(&C)"
        '
        'LowerMenu
        '
        Me.LowerMenu.Enabled = False
        Me.LowerMenu.Index = 0
        Me.LowerMenu.Text = "小文字(&S)"
        '
        'UpperMenu
        '
        Me.UpperMenu.Enabled = False
        Me.UpperMenu.Index = 1
        Me.UpperMenu.Text = "大文字(&B)"
        '
        'MenuItem12
        '
        Me.MenuItem12.Index = 2
        Me.MenuItem12.Text = "-"
        '
        'SnglMenu
        '
        Me.SnglMenu.Enabled = False
        Me.SnglMenu.Index = 3
        Me.SnglMenu.Text = "半角文字(&H)"
        '
        'DblMenu
        '
        Me.DblMenu.Enabled = False
        Me.DblMenu.Index = 4
        Me.DblMenu.Text = "全角文字(&D)"
        '
        'MenuItem19
        '
        Me.MenuItem19.Index = 5
        Me.MenuItem19.Text = "-"
        '
        'TabSpaceMenu
        '
        Me.TabSpaceMenu.Enabled = False
        Me.TabSpaceMenu.Index = 6
        Me.TabSpaceMenu.Text = "タブ空白化(&B)"
        '
        'ReturnSameMenu
        '
        Me.ReturnSameMenu.Enabled = False
        Me.ReturnSameMenu.Index = 7
        Me.ReturnSameMenu.Text = "改行コード統一(&R)"
        '
        'MenuItem44
        '
        Me.MenuItem44.Index = 8
        Me.MenuItem44.Text = "-"
        '
        'NumberChgMenu
        '
        Me.NumberChgMenu.Enabled = False
        Me.NumberChgMenu.Index = 9
        Me.NumberChgMenu.Text = "10⇔16進数(&N)"
        '
        'AdjustMenu
        '
        Me.AdjustMenu.Index = 7
        Me.AdjustMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CompRetMenu, Me.TermsRetMenu, Me.MenuItem15, Me.IntervalMenu, Me.TxtRvsMenu, Me.MenuItem37, Me.AscSortMenu, Me.DescSortMenu})
        Me.AdjustMenu.Text = "整形(&S)"
        '
        'CompRetMenu
        '
        Me.CompRetMenu.Enabled = False
        Me.CompRetMenu.Index = 0
        Me.CompRetMenu.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftR
        Me.CompRetMenu.Text = "強制改行(&C)"
        '
        'TermsRetMenu
        '
        Me.TermsRetMenu.Enabled = False
        Me.TermsRetMenu.Index = 1
        Me.TermsRetMenu.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftQ
        Me.TermsRetMenu.Text = "条件改行(&T)"
        '
        'MenuItem15
        '
        Me.MenuItem15.Index = 2
        Me.MenuItem15.Text = "-"
        '
        'IntervalMenu
        '
        Me.IntervalMenu.Enabled = False
        Me.IntervalMenu.Index = 3
        Me.IntervalMenu.Text = "等間隔調整(&I)"
        '
        'TxtRvsMenu
        '
        Me.TxtRvsMenu.Enabled = False
        Me.TxtRvsMenu.Index = 4
        Me.TxtRvsMenu.Text = "文字列反転(&M)"
        '
        'MenuItem37
        '
        Me.MenuItem37.Index = 5
        Me.MenuItem37.Text = "-"
        '
        'AscSortMenu
        '
        Me.AscSortMenu.Enabled = False
        Me.AscSortMenu.Index = 6
        Me.AscSortMenu.Text = "昇順_行ソート(&A)"
        '
        'DescSortMenu
        '
        Me.DescSortMenu.Enabled = False
        Me.DescSortMenu.Index = 7
        Me.DescSortMenu.Text = "降順_行ソート(&D)"
        '
        'InsertMenu
        '
        Me.InsertMenu.Index = 8
        Me.InsertMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.LeftInsertMenu, Me.RightInsertMenu, Me.MenuItem14, Me.InputInsertMenu, Me.ClipInsertMenu, Me.MenuItem42, Me.DateMenu, Me.FileNameMenu})
        Me.InsertMenu.Text = "挿入(&I)"
        '
        'LeftInsertMenu
        '
        Me.LeftInsertMenu.Enabled = False
        Me.LeftInsertMenu.Index = 0
        Me.LeftInsertMenu.Text = "<左>任意文字(&L)"
        '
        'RightInsertMenu
        '
        Me.RightInsertMenu.Enabled = False
        Me.RightInsertMenu.Index = 1
        Me.RightInsertMenu.Text = "<右>任意文字(&R)"
        '
        'MenuItem14
        '
        Me.MenuItem14.Index = 2
        Me.MenuItem14.Text = "-"
        '
        'InputInsertMenu
        '
        Me.InputInsertMenu.Index = 3
        Me.InputInsertMenu.Text = "履歴(&H)"
        '
        'ClipInsertMenu
        '
        Me.ClipInsertMenu.Index = 4
        Me.ClipInsertMenu.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftF
        Me.ClipInsertMenu.Text = "クリップボード(&C)"
        '
        'MenuItem42
        '
        Me.MenuItem42.Index = 5
        Me.MenuItem42.Text = "-"
        '
        'DateMenu
        '
        Me.DateMenu.Index = 6
        Me.DateMenu.Text = "現在日時(&D)"
        '
        'FileNameMenu
        '
        Me.FileNameMenu.Index = 7
        Me.FileNameMenu.Text = "ファイル名(&F)"
        '
        'RemoveMenu
        '
        Me.RemoveMenu.Index = 9
        Me.RemoveMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.RetRemoveMenu, Me.NullLineMenu, Me.SameLineMenu, Me.MenuItem24, Me.SpcRemoveMenu, Me.LSpcRemoveMenu, Me.RSpcRemoveMenu, Me.MenuItem1, Me.ClipDeleteMenu})
        Me.RemoveMenu.Text = "除去(&R)"
        '
        'RetRemoveMenu
        '
        Me.RetRemoveMenu.Enabled = False
        Me.RetRemoveMenu.Index = 0
        Me.RetRemoveMenu.Text = "改行(&R)"
        '
        'NullLineMenu
        '
        Me.NullLineMenu.Enabled = False
        Me.NullLineMenu.Index = 1
        Me.NullLineMenu.Text = "ヌル行(&N)"
        '
        'SameLineMenu
        '
        Me.SameLineMenu.Enabled = False
        Me.SameLineMenu.Index = 2
        Me.SameLineMenu.Text = "隣接同一行(&S)"
        '
        'MenuItem24
        '
        Me.MenuItem24.Index = 3
        Me.MenuItem24.Text = "-"
        '
        'SpcRemoveMenu
        '
        Me.SpcRemoveMenu.Enabled = False
        Me.SpcRemoveMenu.Index = 4
        Me.SpcRemoveMenu.Text = "左右空白(&K)"
        '
        'LSpcRemoveMenu
        '
        Me.LSpcRemoveMenu.Enabled = False
        Me.LSpcRemoveMenu.Index = 5
        Me.LSpcRemoveMenu.Text = "左空白(&H)"
        '
        'RSpcRemoveMenu
        '
        Me.RSpcRemoveMenu.Enabled = False
        Me.RSpcRemoveMenu.Index = 6
        Me.RSpcRemoveMenu.Text = "右空白(&M)"
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 7
        Me.MenuItem1.Text = "-"
        '
        'ClipDeleteMenu
        '
        Me.ClipDeleteMenu.Index = 8
        Me.ClipDeleteMenu.Text = "クリップボード(&C)"
        '
        'FuncMenuLine3
        '
        Me.FuncMenuLine3.Index = 10
        Me.FuncMenuLine3.Text = "-"
        '
        'EncodeMenu
        '
        Me.EncodeMenu.Enabled = False
        Me.EncodeMenu.Index = 11
        Me.EncodeMenu.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftE
        Me.EncodeMenu.Text = "暗号化(&E)"
        '
        'DecodeMenu
        '
        Me.DecodeMenu.Enabled = False
        Me.DecodeMenu.Index = 12
        Me.DecodeMenu.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftD
        Me.DecodeMenu.Text = "復号化(&D)"
        '
        'FuncMenuLine4
        '
        Me.FuncMenuLine4.Index = 13
        Me.FuncMenuLine4.Text = "-"
        '
        'FileOperateMenu
        '
        Me.FileOperateMenu.Index = 14
        Me.FileOperateMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.FileDivideMenu, Me.FileUniteMenu, Me.MenuItem4, Me.FileCopyMenu, Me.FileDeleteMenu})
        Me.FileOperateMenu.Text = "ファイル操作(&O)"
        '
        'FileDivideMenu
        '
        Me.FileDivideMenu.Index = 0
        Me.FileDivideMenu.Text = "ファイル分割(&P)"
        '
        'FileUniteMenu
        '
        Me.FileUniteMenu.Index = 1
        Me.FileUniteMenu.Text = "ファイル結合(&U)"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 2
        Me.MenuItem4.Text = "-"
        '
        'FileCopyMenu
        '
        Me.FileCopyMenu.Enabled = False
        Me.FileCopyMenu.Index = 3
        Me.FileCopyMenu.Text = "ファイルコピー(&C)"
        '
        'FileDeleteMenu
        '
        Me.FileDeleteMenu.Enabled = False
        Me.FileDeleteMenu.Index = 4
        Me.FileDeleteMenu.Text = "ファイル削除(&D)"
        '
        'SendKeyMenu
        '
        Me.SendKeyMenu.Index = 15
        Me.SendKeyMenu.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftG
        Me.SendKeyMenu.Text = "キー送信(&G)"
        '
        'OtherMenu
        '
        Me.OtherMenu.Index = 6
        Me.OtherMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.HelpMenu, Me.OtherMenuLine1, Me.OptionMenu, Me.SecurityMenu, Me.OtherMenuLine2, Me.WindowAutoAdjustMenu, Me.IconMenu, Me.OtherMenuLine3, Me.VerMenu})
        Me.OtherMenu.Text = "その他(&H)"
        '
        'HelpMenu
        '
        Me.HelpMenu.Index = 0
        Me.HelpMenu.Shortcut = System.Windows.Forms.Shortcut.F1
        Me.HelpMenu.Text = "ヘルプ(&M)"
        '
        'OtherMenuLine1
        '
        Me.OtherMenuLine1.Index = 1
        Me.OtherMenuLine1.Text = "-"
        '
        'OptionMenu
        '
        Me.OptionMenu.Index = 2
        Me.OptionMenu.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftO
        Me.OptionMenu.Text = "オプション(&O)"
        '
        'SecurityMenu
        '
        Me.SecurityMenu.Index = 3
        Me.SecurityMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.LockMenu, Me.NoCloseMenu, Me.MenuItem54, Me.NoSaveMenu, Me.MenuItem55, Me.NoEditHistoryMenu, Me.EditHistoryClearMenu})
        Me.SecurityMenu.Text = "セキュリティ(&S)"
        '
        'LockMenu
        '
        Me.LockMenu.Index = 0
        Me.LockMenu.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftK
        Me.LockMenu.Text = "鍵(&L)"
        '
        'NoCloseMenu
        '
        Me.NoCloseMenu.Index = 1
        Me.NoCloseMenu.Text = "終了不可(&N)"
        '
        'MenuItem54
        '
        Me.MenuItem54.Index = 2
        Me.MenuItem54.Text = "-"
        '
        'NoSaveMenu
        '
        Me.NoSaveMenu.Index = 3
        Me.NoSaveMenu.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftH
        Me.NoSaveMenu.Text = "保存禁止(&W)"
        '
        'MenuItem55
        '
        Me.MenuItem55.Index = 4
        Me.MenuItem55.Text = "-"
        '
        'NoEditHistoryMenu
        '
        Me.NoEditHistoryMenu.Index = 5
        Me.NoEditHistoryMenu.Text = "編集履歴なし(&E)"
        '
        'EditHistoryClearMenu
        '
        Me.EditHistoryClearMenu.Index = 6
        Me.EditHistoryClearMenu.Text = "編集履歴クリア(&C)"
        '
        'OtherMenuLine2
        '
        Me.OtherMenuLine2.Index = 4
        Me.OtherMenuLine2.Text = "-"
        '
        'WindowAutoAdjustMenu
        '
        Me.WindowAutoAdjustMenu.Index = 5
        Me.WindowAutoAdjustMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.UpWindowMenu, Me.DownWindowMenu, Me.LeftWindowMenu, Me.RightWindowMenu, Me.MenuItem31, Me.AverageWindowMenu})
        Me.WindowAutoAdjustMenu.Text = "窓枠自動整形(&A)"
        '
        'UpWindowMenu
        '
        Me.UpWindowMenu.Index = 0
        Me.UpWindowMenu.Text = "上半分(&U)"
        '
        'DownWindowMenu
        '
        Me.DownWindowMenu.Index = 1
        Me.DownWindowMenu.Text = "下半分(&D)"
        '
        'LeftWindowMenu
        '
        Me.LeftWindowMenu.Index = 2
        Me.LeftWindowMenu.Text = "左半分(&L)"
        '
        'RightWindowMenu
        '
        Me.RightWindowMenu.Index = 3
        Me.RightWindowMenu.Text = "右半分(&R)"
        '
        'MenuItem31
        '
        Me.MenuItem31.Index = 4
        Me.MenuItem31.Text = "-"
        '
        'AverageWindowMenu
        '
        Me.AverageWindowMenu.Index = 5
        Me.AverageWindowMenu.Text = "標準(&H)"
        '
        'IconMenu
        '
        Me.IconMenu.Index = 6
        Me.IconMenu.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftT
        Me.IconMenu.Text = "アイコントレイ格納(&I)"
        '
        'OtherMenuLine3
        '
        Me.OtherMenuLine3.Index = 7
        Me.OtherMenuLine3.Text = "-"
        '
        'VerMenu
        '
        Me.VerMenu.Index = 8
        Me.VerMenu.Text = "バージョン(&V)"
        '
        'MemoBox
        '
        Me.MemoBox.AcceptsReturn = True
        Me.MemoBox.AcceptsTab = True
        Me.MemoBox.AllowDrop = True
        Me.MemoBox.ContextMenu = Me.MemoBoxContextMenu
        Me.MemoBox.HideSelection = False
        Me.MemoBox.ImeMode = System.Windows.Forms.ImeMode.On
        Me.MemoBox.Location = New System.Drawing.Point(0, 74)
        Me.MemoBox.MaxLength = 0
        Me.MemoBox.Multiline = True
        Me.MemoBox.Name = "MemoBox"
        Me.MemoBox.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.MemoBox.Size = New System.Drawing.Size(600, 300)
        Me.MemoBox.TabIndex = 3
        Me.MemoBox.WordWrap = False
        '
        'MemoBoxContextMenu
        '
        Me.MemoBoxContextMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CMSelectMenu, Me.CMCutMenu, Me.CMCopyMenu, Me.CMPasteMenu, Me.MenuItem40, Me.CMEXSelectMenu, Me.CMEXCutMenu, Me.CMEXCopyMenu, Me.CMEXPasteMenu, Me.MenuItem28, Me.CMAddressDoMenu, Me.CMWebDoMenu, Me.CMMemo2DoMenu, Me.MenuItem36, Me.CMCalculateDoMenu, Me.MenuItem21, Me.CMExchgMenu, Me.CMAdjustMenu, Me.CMInsertMenu, Me.CMRemoveMenu})
        '
        'CMSelectMenu
        '
        Me.CMSelectMenu.Index = 0
        Me.CMSelectMenu.Text = "すべて選択"
        '
        'CMCutMenu
        '
        Me.CMCutMenu.Enabled = False
        Me.CMCutMenu.Index = 1
        Me.CMCutMenu.Text = "切り取り"
        '
        'CMCopyMenu
        '
        Me.CMCopyMenu.Enabled = False
        Me.CMCopyMenu.Index = 2
        Me.CMCopyMenu.Text = "コピー"
        '
        'CMPasteMenu
        '
        Me.CMPasteMenu.Index = 3
        Me.CMPasteMenu.Text = "貼り付け"
        '
        'MenuItem40
        '
        Me.MenuItem40.Index = 4
        Me.MenuItem40.Text = "-"
        '
        'CMEXSelectMenu
        '
        Me.CMEXSelectMenu.Index = 5
        Me.CMEXSelectMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CMTopSelectMenu, Me.CMLastSelectMenu, Me.CMCursorSelectMenu})
        Me.CMEXSelectMenu.Text = "拡張_選択(&B)"
        '
        'CMTopSelectMenu
        '
        Me.CMTopSelectMenu.Index = 0
        Me.CMTopSelectMenu.Text = "先頭まで(&T)"
        '
        'CMLastSelectMenu
        '
        Me.CMLastSelectMenu.Index = 1
        Me.CMLastSelectMenu.Text = "末尾まで(&L)"
        '
        'CMCursorSelectMenu
        '
        Me.CMCursorSelectMenu.Index = 2
        Me.CMCursorSelectMenu.Text = "指定位置まで(&P)"
        '
        'CMEXCutMenu
        '
        Me.CMEXCutMenu.Index = 6
        Me.CMEXCutMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CMLeftCutMenu, Me.CMRightCutMenu, Me.CMMiddleCutMenu})
        Me.CMEXCutMenu.Text = "拡張_切り取り(&Y)"
        '
        'CMLeftCutMenu
        '
        Me.CMLeftCutMenu.Enabled = False
        Me.CMLeftCutMenu.Index = 0
        Me.CMLeftCutMenu.Text = "左端から(&H)"
        '
        'CMRightCutMenu
        '
        Me.CMRightCutMenu.Enabled = False
        Me.CMRightCutMenu.Index = 1
        Me.CMRightCutMenu.Text = "右端から(&M)"
        '
        'CMMiddleCutMenu
        '
        Me.CMMiddleCutMenu.Enabled = False
        Me.CMMiddleCutMenu.Index = 2
        Me.CMMiddleCutMenu.Text = "指定位置間(&P)"
        '
        'CMEXCopyMenu
        '
        Me.CMEXCopyMenu.Index = 7
        Me.CMEXCopyMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CMLeftCopyMenu, Me.CMRightCopyMenu, Me.CMMiddleCopyMenu})
        Me.CMEXCopyMenu.Text = "拡張_コピー(&D)"
        '
        'CMLeftCopyMenu
        '
        Me.CMLeftCopyMenu.Enabled = False
        Me.CMLeftCopyMenu.Index = 0
        Me.CMLeftCopyMenu.Text = "左端から(&H)"
        '
        'CMRightCopyMenu
        '
        Me.CMRightCopyMenu.Enabled = False
        Me.CMRightCopyMenu.Index = 1
        Me.CMRightCopyMenu.Text = "右端から(&M)"
        '
        'CMMiddleCopyMenu
        '
        Me.CMMiddleCopyMenu.Enabled = False
        Me.CMMiddleCopyMenu.Index = 2
        Me.CMMiddleCopyMenu.Text = "指定位置間(&P)"
        '
        'CMEXPasteMenu
        '
        Me.CMEXPasteMenu.Index = 8
        Me.CMEXPasteMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CMLeftPasteMenu, Me.CMRightPasteMenu, Me.CMMiddlePasteMenu})
        Me.CMEXPasteMenu.Text = "拡張_貼り付け(&P)"
        '
        'CMLeftPasteMenu
        '
        Me.CMLeftPasteMenu.Index = 0
        Me.CMLeftPasteMenu.Text = "左端に(&H)"
        '
        'CMRightPasteMenu
        '
        Me.CMRightPasteMenu.Index = 1
        Me.CMRightPasteMenu.Text = "右端に(&M)"
        '
        'CMMiddlePasteMenu
        '
        Me.CMMiddlePasteMenu.Index = 2
        Me.CMMiddlePasteMenu.Text = "現カーソル位置(&N)"
        '
        'MenuItem28
        '
        Me.MenuItem28.Index = 9
        Me.MenuItem28.Text = "-"
        '
        'CMAddressDoMenu
        '
        Me.CMAddressDoMenu.Index = 10
        Me.CMAddressDoMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CMAddressMenu, Me.CMCurAddressMenu})
        Me.CMAddressDoMenu.Text = "関連付け起動(&A)"
        '
        'CMAddressMenu
        '
        Me.CMAddressMenu.Enabled = False
        Me.CMAddressMenu.Index = 0
        Me.CMAddressMenu.Text = "選択部分(&A)"
        '
        'CMCurAddressMenu
        '
        Me.CMCurAddressMenu.Index = 1
        Me.CMCurAddressMenu.Text = "カーソル行(&Z)"
        '
        'CMWebDoMenu
        '
        Me.CMWebDoMenu.Index = 11
        Me.CMWebDoMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CMWebMenu, Me.CMCurWebMenu, Me.CMWebHomeMenu})
        Me.CMWebDoMenu.Text = "Ｗｅｂ起動(&W)"
        '
        'CMWebMenu
        '
        Me.CMWebMenu.Enabled = False
        Me.CMWebMenu.Index = 0
        Me.CMWebMenu.Text = "選択部分(&A)"
        '
        'CMCurWebMenu
        '
        Me.CMCurWebMenu.Index = 1
        Me.CMCurWebMenu.Text = "カーソル行(&Z)"
        '
        'CMWebHomeMenu
        '
        Me.CMWebHomeMenu.Index = 2
        Me.CMWebHomeMenu.Text = "ホーム(&H)"
        '
        'CMMemo2DoMenu
        '
        Me.CMMemo2DoMenu.Index = 12
        Me.CMMemo2DoMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CMMemo2Menu, Me.CMCurMemo2Menu, Me.CMNewMemo2Menu})
        Me.CMMemo2DoMenu.Text = "めもめも起動(&M)"
        '
        'CMMemo2Menu
        '
        Me.CMMemo2Menu.Enabled = False
        Me.CMMemo2Menu.Index = 0
        Me.CMMemo2Menu.Text = "選択部分(&A)"
        '
        'CMCurMemo2Menu
        '
        Me.CMCurMemo2Menu.Index = 1
        Me.CMCurMemo2Menu.Text = "カーソル行(&Z)"
        '
        'CMNewMemo2Menu
        '
        Me.CMNewMemo2Menu.Index = 2
        Me.CMNewMemo2Menu.Text = "新規(&N)"
        '
        'MenuItem36
        '
        Me.MenuItem36.Index = 13
        Me.MenuItem36.Text = "-"
        '
        'CMCalculateDoMenu
        '
        Me.CMCalculateDoMenu.Index = 14
        Me.CMCalculateDoMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CMCalculateMenu, Me.CMCurCalculateMenu, Me.CMAllCalculateMenu})
        Me.CMCalculateDoMenu.Text = "簡易計算(&K)"
        '
        'CMCalculateMenu
        '
        Me.CMCalculateMenu.Enabled = False
        Me.CMCalculateMenu.Index = 0
        Me.CMCalculateMenu.Text = "選択部分(&C)"
        '
        'CMCurCalculateMenu
        '
        Me.CMCurCalculateMenu.Index = 1
        Me.CMCurCalculateMenu.Text = "カーソル行(&Z)"
        '
        'CMAllCalculateMenu
        '
        Me.CMAllCalculateMenu.Index = 2
        Me.CMAllCalculateMenu.Text = "カーソル以降(&A)"
        '
        'MenuItem21
        '
        Me.MenuItem21.Index = 15
        Me.MenuItem21.Text = "-"
        '
        'CMExchgMenu
        '
        Me.CMExchgMenu.Index = 16
        Me.CMExchgMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CMLowerMenu, Me.CMUpperMenu, Me.MenuItem29, Me.CMSnglMenu, Me.CMDblMenu, Me.MenuItem32, Me.CMTabSpaceMenu, Me.CMReturnSameMenu, Me.MenuItem45, Me.CMNumberChgMenu})
        Me.CMExchgMenu.Text = "変換(&C)"
        '
        'CMLowerMenu
        '
        Me.CMLowerMenu.Enabled = False
        Me.CMLowerMenu.Index = 0
        Me.CMLowerMenu.Text = "小文字(&S)"
        '
        'CMUpperMenu
        '
        Me.CMUpperMenu.Enabled = False
        Me.CMUpperMenu.Index = 1
        Me.CMUpperMenu.Text = "大文字(&B)"
        '
        'MenuItem29
        '
        Me.MenuItem29.Index = 2
        Me.MenuItem29.Text = "-"
        '
        'CMSnglMenu
        '
        Me.CMSnglMenu.Enabled = False
        Me.CMSnglMenu.Index = 3
        Me.CMSnglMenu.Text = "半角文字(&H)"
        '
        'CMDblMenu
        '
        Me.CMDblMenu.Enabled = False
        Me.CMDblMenu.Index = 4
        Me.CMDblMenu.Text = "全角文字(&D)"
        '
        'MenuItem32
        '
        Me.MenuItem32.Index = 5
        Me.MenuItem32.Text = "-"
        '
        'CMTabSpaceMenu
        '
        Me.CMTabSpaceMenu.Enabled = False
        Me.CMTabSpaceMenu.Index = 6
        Me.CMTabSpaceMenu.Text = "タブ空白化(&B)"
        '
        'CMReturnSameMenu
        '
        Me.CMReturnSameMenu.Enabled = False
        Me.CMReturnSameMenu.Index = 7
        Me.CMReturnSameMenu.Text = "改行コード統一(&R)"
        '
        'MenuItem45
        '
        Me.MenuItem45.Index = 8
        Me.MenuItem45.Text = "-"
        '
        'CMNumberChgMenu
        '
        Me.CMNumberChgMenu.Enabled = False
        Me.CMNumberChgMenu.Index = 9
        Me.CMNumberChgMenu.Text = "10⇔16進数(&N)"
        '
        'CMAdjustMenu
        '
        Me.CMAdjustMenu.Index = 17
        Me.CMAdjustMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CMCompRetMenu, Me.CMTermsRetMenu, Me.MenuItem33, Me.CMIntervalMenu, Me.CMTxtRvsMenu, Me.MenuItem38, Me.CMAscSortMenu, Me.CMDescSortMenu})
        Me.CMAdjustMenu.Text = "整形(&S)"
        '
        'CMCompRetMenu
        '
        Me.CMCompRetMenu.Enabled = False
        Me.CMCompRetMenu.Index = 0
        Me.CMCompRetMenu.Text = "強制改行(&C)"
        '
        'CMTermsRetMenu
        '
        Me.CMTermsRetMenu.Enabled = False
        Me.CMTermsRetMenu.Index = 1
        Me.CMTermsRetMenu.Text = "条件改行(&T)"
        '
        'MenuItem33
        '
        Me.MenuItem33.Index = 2
        Me.MenuItem33.Text = "-"
        '
        'CMIntervalMenu
        '
        Me.CMIntervalMenu.Enabled = False
        Me.CMIntervalMenu.Index = 3
        Me.CMIntervalMenu.Text = "等間隔調整(&I)"
        '
        'CMTxtRvsMenu
        '
        Me.CMTxtRvsMenu.Enabled = False
        Me.CMTxtRvsMenu.Index = 4
        Me.CMTxtRvsMenu.Text = "文字列反転(&M)"
        '
        'MenuItem38
        '
        Me.MenuItem38.Index = 5
        Me.MenuItem38.Text = "-"
        '
        'CMAscSortMenu
        '
        Me.CMAscSortMenu.Enabled = False
        Me.CMAscSortMenu.Index = 6
        Me.CMAscSortMenu.Text = "昇順_行ソート(&A)"
        '
        'CMDescSortMenu
        '
        Me.CMDescSortMenu.Enabled = False
        Me.CMDescSortMenu.Index = 7
        Me.CMDescSortMenu.Text = "降順_行ソート(&D)"
        '
        'CMInsertMenu
        '
        Me.CMInsertMenu.Index = 18
        Me.CMInsertMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CMLeftInsertMenu, Me.CMRightInsertMenu, Me.MenuItem34, Me.CMInputInsertMenu, Me.CMClipInsertMenu, Me.MenuItem43, Me.CMDateMenu, Me.CMFileNameMenu})
        Me.CMInsertMenu.Text = "挿入(&I)"
        '
        'CMLeftInsertMenu
        '
        Me.CMLeftInsertMenu.Enabled = False
        Me.CMLeftInsertMenu.Index = 0
        Me.CMLeftInsertMenu.Text = "<左>任意文字(&L)"
        '
        'CMRightInsertMenu
        '
        Me.CMRightInsertMenu.Enabled = False
        Me.CMRightInsertMenu.Index = 1
        Me.CMRightInsertMenu.Text = "<右>任意文字(&R)"
        '
        'MenuItem34
        '
        Me.MenuItem34.Index = 2
        Me.MenuItem34.Text = "-"
        '
        'CMInputInsertMenu
        '
        Me.CMInputInsertMenu.Index = 3
        Me.CMInputInsertMenu.Text = "履歴(&H)"
        '
        'CMClipInsertMenu
        '
        Me.CMClipInsertMenu.Index = 4
        Me.CMClipInsertMenu.Text = "クリップボード(&C)"
        '
        'MenuItem43
        '
        Me.MenuItem43.Index = 5
        Me.MenuItem43.Text = "-"
        '
        'CMDateMenu
        '
        Me.CMDateMenu.Index = 6
        Me.CMDateMenu.Text = "現在日時(&D)"
        '
        'CMFileNameMenu
        '
        Me.CMFileNameMenu.Index = 7
        Me.CMFileNameMenu.Text = "ファイル名(&F)"
        '
        'CMRemoveMenu
        '
        Me.CMRemoveMenu.Index = 19
        Me.CMRemoveMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CMRetRemoveMenu, Me.CMNullLineMenu, Me.CMSameLineMenu, Me.MenuItem35, Me.CMSpcRemoveMenu, Me.CMLSpcRemoveMenu, Me.CMRSpcRemoveMenu, Me.MenuItem2, Me.CMClipDeleteMenu})
        Me.CMRemoveMenu.Text = "除去(&R)"
        '
        'CMRetRemoveMenu
        '
        Me.CMRetRemoveMenu.Enabled = False
        Me.CMRetRemoveMenu.Index = 0
        Me.CMRetRemoveMenu.Text = "改行(&R)"
        '
        'CMNullLineMenu
        '
        Me.CMNullLineMenu.Enabled = False
        Me.CMNullLineMenu.Index = 1
        Me.CMNullLineMenu.Text = "ヌル行(&N)"
        '
        'CMSameLineMenu
        '
        Me.CMSameLineMenu.Enabled = False
        Me.CMSameLineMenu.Index = 2
        Me.CMSameLineMenu.Text = "隣接同一行(&S)"
        '
        'MenuItem35
        '
        Me.MenuItem35.Index = 3
        Me.MenuItem35.Text = "-"
        '
        'CMSpcRemoveMenu
        '
        Me.CMSpcRemoveMenu.Enabled = False
        Me.CMSpcRemoveMenu.Index = 4
        Me.CMSpcRemoveMenu.Text = "左右空白(&K)"
        '
        'CMLSpcRemoveMenu
        '
        Me.CMLSpcRemoveMenu.Enabled = False
        Me.CMLSpcRemoveMenu.Index = 5
        Me.CMLSpcRemoveMenu.Text = "左空白(&H)"
        '
        'CMRSpcRemoveMenu
        '
        Me.CMRSpcRemoveMenu.Enabled = False
        Me.CMRSpcRemoveMenu.Index = 6
        Me.CMRSpcRemoveMenu.Text = "右空白(&M)"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 7
        Me.MenuItem2.Text = "-"
        '
        'CMClipDeleteMenu
        '
        Me.CMClipDeleteMenu.Index = 8
        Me.CMClipDeleteMenu.Text = "クリップボード(&C)"
        '
        'PrintDocument
        '
        Me.PrintDocument.DocumentName = "ドキュメント"
        '
        'OpenFileDialog
        '
        '
        'SaveFileDialog
        '
        '
        'FontDialog
        '
        Me.FontDialog.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        '
        'ColorDialog
        '
        '
        'PageSetupDialog
        '
        Me.PageSetupDialog.Document = Me.PrintDocument
        '
        'NotifyIcon
        '
        Me.NotifyIcon.ContextMenu = Me.IconContextMenu
        Me.NotifyIcon.Icon = CType(resources.GetObject("NotifyIcon.Icon"), System.Drawing.Icon)
        Me.NotifyIcon.Text = "めもめも４"
        '
        'IconContextMenu
        '
        Me.IconContextMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.CMWebHomeNewMenu, Me.CMMemo2NewMenu, Me.MenuItem47, Me.CMDispMenu, Me.CMVerMenu, Me.MenuItem46, Me.CMFinMenu})
        '
        'CMWebHomeNewMenu
        '
        Me.CMWebHomeNewMenu.Index = 0
        Me.CMWebHomeNewMenu.Text = "Ｗｅｂ新規起動"
        '
        'CMMemo2NewMenu
        '
        Me.CMMemo2NewMenu.Index = 1
        Me.CMMemo2NewMenu.Text = "めもめも新規起動"
        '
        'MenuItem47
        '
        Me.MenuItem47.Index = 2
        Me.MenuItem47.Text = "-"
        '
        'CMDispMenu
        '
        Me.CMDispMenu.Index = 3
        Me.CMDispMenu.Text = "表示"
        '
        'CMVerMenu
        '
        Me.CMVerMenu.Index = 4
        Me.CMVerMenu.Text = "バージョン"
        '
        'MenuItem46
        '
        Me.MenuItem46.Index = 5
        Me.MenuItem46.Text = "-"
        '
        'CMFinMenu
        '
        Me.CMFinMenu.Index = 6
        Me.CMFinMenu.Text = "終了"
        '
        'MainToolBar
        '
        Me.MainToolBar.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.MainToolBar.AutoSize = False
        Me.MainToolBar.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton1, Me.Main1ToolBarButton, Me.Main2ToolBarButton, Me.Main3ToolBarButton, Me.ToolBarButton2, Me.Main4ToolBarButton, Me.Main5ToolBarButton, Me.ToolBarButton3, Me.Main6ToolBarButton, Me.Main7ToolBarButton, Me.ToolBarButton5, Me.Main8ToolBarButton, Me.Main9ToolBarButton, Me.Main10ToolBarButton, Me.ToolBarButton7, Me.Main11ToolBarButton, Me.Main12ToolBarButton, Me.Main13ToolBarButton, Me.ToolBarButton8, Me.Main1AToolBarButton, Me.Main1BToolBarButton, Me.Main19ToolBarButton, Me.ToolBarButton9, Me.Main18ToolBarButton, Me.ToolBarButton13, Me.Main15ToolBarButton, Me.Main16ToolBarButton, Me.ToolBarButton4, Me.Main17ToolBarButton, Me.Main14ToolBarButton})
        Me.MainToolBar.Divider = False
        Me.MainToolBar.DropDownArrows = True
        Me.MainToolBar.ImageList = Me.MainImageList
        Me.MainToolBar.Location = New System.Drawing.Point(0, 0)
        Me.MainToolBar.Name = "MainToolBar"
        Me.MainToolBar.ShowToolTips = True
        Me.MainToolBar.Size = New System.Drawing.Size(600, 26)
        Me.MainToolBar.TabIndex = 0
        Me.MainToolBar.Wrappable = False
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.Name = "ToolBarButton1"
        Me.ToolBarButton1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'Main1ToolBarButton
        '
        Me.Main1ToolBarButton.ImageIndex = 0
        Me.Main1ToolBarButton.Name = "Main1ToolBarButton"
        Me.Main1ToolBarButton.ToolTipText = "新規"
        '
        'Main2ToolBarButton
        '
        Me.Main2ToolBarButton.ImageIndex = 1
        Me.Main2ToolBarButton.Name = "Main2ToolBarButton"
        Me.Main2ToolBarButton.ToolTipText = "開く"
        '
        'Main3ToolBarButton
        '
        Me.Main3ToolBarButton.ImageIndex = 2
        Me.Main3ToolBarButton.Name = "Main3ToolBarButton"
        Me.Main3ToolBarButton.ToolTipText = "上書き保存"
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.Name = "ToolBarButton2"
        Me.ToolBarButton2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'Main4ToolBarButton
        '
        Me.Main4ToolBarButton.ImageIndex = 3
        Me.Main4ToolBarButton.Name = "Main4ToolBarButton"
        Me.Main4ToolBarButton.ToolTipText = "印刷"
        '
        'Main5ToolBarButton
        '
        Me.Main5ToolBarButton.ImageIndex = 4
        Me.Main5ToolBarButton.Name = "Main5ToolBarButton"
        Me.Main5ToolBarButton.ToolTipText = "印刷プレビュー"
        '
        'ToolBarButton3
        '
        Me.ToolBarButton3.Name = "ToolBarButton3"
        Me.ToolBarButton3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'Main6ToolBarButton
        '
        Me.Main6ToolBarButton.ImageIndex = 5
        Me.Main6ToolBarButton.Name = "Main6ToolBarButton"
        Me.Main6ToolBarButton.ToolTipText = "元に戻す"
        '
        'Main7ToolBarButton
        '
        Me.Main7ToolBarButton.ImageIndex = 6
        Me.Main7ToolBarButton.Name = "Main7ToolBarButton"
        Me.Main7ToolBarButton.ToolTipText = "やり直し"
        '
        'ToolBarButton5
        '
        Me.ToolBarButton5.Name = "ToolBarButton5"
        Me.ToolBarButton5.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'Main8ToolBarButton
        '
        Me.Main8ToolBarButton.ImageIndex = 7
        Me.Main8ToolBarButton.Name = "Main8ToolBarButton"
        Me.Main8ToolBarButton.ToolTipText = "切り取り"
        '
        'Main9ToolBarButton
        '
        Me.Main9ToolBarButton.ImageIndex = 8
        Me.Main9ToolBarButton.Name = "Main9ToolBarButton"
        Me.Main9ToolBarButton.ToolTipText = "コピー"
        '
        'Main10ToolBarButton
        '
        Me.Main10ToolBarButton.ImageIndex = 9
        Me.Main10ToolBarButton.Name = "Main10ToolBarButton"
        Me.Main10ToolBarButton.ToolTipText = "貼り付け"
        '
        'ToolBarButton7
        '
        Me.ToolBarButton7.Name = "ToolBarButton7"
        Me.ToolBarButton7.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'Main11ToolBarButton
        '
        Me.Main11ToolBarButton.ImageIndex = 10
        Me.Main11ToolBarButton.Name = "Main11ToolBarButton"
        Me.Main11ToolBarButton.ToolTipText = "検索"
        '
        'Main12ToolBarButton
        '
        Me.Main12ToolBarButton.ImageIndex = 11
        Me.Main12ToolBarButton.Name = "Main12ToolBarButton"
        Me.Main12ToolBarButton.ToolTipText = "次を検索"
        '
        'Main13ToolBarButton
        '
        Me.Main13ToolBarButton.ImageIndex = 12
        Me.Main13ToolBarButton.Name = "Main13ToolBarButton"
        Me.Main13ToolBarButton.ToolTipText = "前を検索"
        '
        'ToolBarButton8
        '
        Me.ToolBarButton8.Name = "ToolBarButton8"
        Me.ToolBarButton8.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'Main1AToolBarButton
        '
        Me.Main1AToolBarButton.ImageIndex = 20
        Me.Main1AToolBarButton.Name = "Main1AToolBarButton"
        Me.Main1AToolBarButton.ToolTipText = "抽出（含む）"
        '
        'Main1BToolBarButton
        '
        Me.Main1BToolBarButton.ImageIndex = 19
        Me.Main1BToolBarButton.Name = "Main1BToolBarButton"
        Me.Main1BToolBarButton.ToolTipText = "抽出（含まない）"
        '
        'Main19ToolBarButton
        '
        Me.Main19ToolBarButton.ImageIndex = 18
        Me.Main19ToolBarButton.Name = "Main19ToolBarButton"
        Me.Main19ToolBarButton.ToolTipText = "比較"
        '
        'ToolBarButton9
        '
        Me.ToolBarButton9.Name = "ToolBarButton9"
        Me.ToolBarButton9.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'Main18ToolBarButton
        '
        Me.Main18ToolBarButton.ImageIndex = 17
        Me.Main18ToolBarButton.Name = "Main18ToolBarButton"
        Me.Main18ToolBarButton.ToolTipText = "全面内容一覧表示"
        '
        'ToolBarButton13
        '
        Me.ToolBarButton13.Name = "ToolBarButton13"
        Me.ToolBarButton13.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'Main15ToolBarButton
        '
        Me.Main15ToolBarButton.ImageIndex = 14
        Me.Main15ToolBarButton.Name = "Main15ToolBarButton"
        Me.Main15ToolBarButton.ToolTipText = "鍵"
        '
        'Main16ToolBarButton
        '
        Me.Main16ToolBarButton.ImageIndex = 15
        Me.Main16ToolBarButton.Name = "Main16ToolBarButton"
        Me.Main16ToolBarButton.ToolTipText = "終了不可"
        '
        'ToolBarButton4
        '
        Me.ToolBarButton4.Name = "ToolBarButton4"
        Me.ToolBarButton4.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'Main17ToolBarButton
        '
        Me.Main17ToolBarButton.ImageIndex = 16
        Me.Main17ToolBarButton.Name = "Main17ToolBarButton"
        Me.Main17ToolBarButton.ToolTipText = "アイコントレイ格納"
        '
        'Main14ToolBarButton
        '
        Me.Main14ToolBarButton.ImageIndex = 13
        Me.Main14ToolBarButton.Name = "Main14ToolBarButton"
        Me.Main14ToolBarButton.ToolTipText = "サブツールバー表示ON／OFF"
        '
        'MainImageList
        '
        Me.MainImageList.ImageStream = CType(resources.GetObject("MainImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.MainImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.MainImageList.Images.SetKeyName(0, "")
        Me.MainImageList.Images.SetKeyName(1, "")
        Me.MainImageList.Images.SetKeyName(2, "")
        Me.MainImageList.Images.SetKeyName(3, "")
        Me.MainImageList.Images.SetKeyName(4, "")
        Me.MainImageList.Images.SetKeyName(5, "")
        Me.MainImageList.Images.SetKeyName(6, "")
        Me.MainImageList.Images.SetKeyName(7, "")
        Me.MainImageList.Images.SetKeyName(8, "")
        Me.MainImageList.Images.SetKeyName(9, "")
        Me.MainImageList.Images.SetKeyName(10, "")
        Me.MainImageList.Images.SetKeyName(11, "")
        Me.MainImageList.Images.SetKeyName(12, "")
        Me.MainImageList.Images.SetKeyName(13, "")
        Me.MainImageList.Images.SetKeyName(14, "")
        Me.MainImageList.Images.SetKeyName(15, "")
        Me.MainImageList.Images.SetKeyName(16, "")
        Me.MainImageList.Images.SetKeyName(17, "")
        Me.MainImageList.Images.SetKeyName(18, "")
        Me.MainImageList.Images.SetKeyName(19, "抽出（含まない）.ico")
        Me.MainImageList.Images.SetKeyName(20, "抽出（含む）.ico")
        '
        'SubToolBar1
        '
        Me.SubToolBar1.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.SubToolBar1.AutoSize = False
        Me.SubToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton11, Me.Sub11ToolBarButton, Me.Sub12ToolBarButton, Me.Sub1MToolBarButton, Me.ToolBarButton12, Me.Sub13ToolBarButton, Me.ToolBarButton15, Me.Sub14ToolBarButton, Me.Sub15ToolBarButton, Me.Sub16ToolBarButton, Me.Sub17ToolBarButton, Me.ToolBarButton17, Me.Sub18ToolBarButton, Me.Sub19ToolBarButton, Me.Sub1AToolBarButton, Me.Sub1BToolBarButton, Me.Sub1CToolBarButton, Me.ToolBarButton19, Me.Sub1DToolBarButton, Me.Sub1EToolBarButton, Me.Sub1LToolBarButton, Me.ToolBarButton21, Me.Sub1FToolBarButton, Me.Sub1GToolBarButton, Me.Sub1HToolBarButton, Me.Sub1IToolBarButton, Me.ToolBarButton6, Me.Sub1JToolBarButton, Me.Sub1KToolBarButton})
        Me.SubToolBar1.Divider = False
        Me.SubToolBar1.DropDownArrows = True
        Me.SubToolBar1.ImageList = Me.SubImageList1
        Me.SubToolBar1.Location = New System.Drawing.Point(0, 26)
        Me.SubToolBar1.Name = "SubToolBar1"
        Me.SubToolBar1.ShowToolTips = True
        Me.SubToolBar1.Size = New System.Drawing.Size(600, 26)
        Me.SubToolBar1.TabIndex = 1
        Me.SubToolBar1.Wrappable = False
        '
        'ToolBarButton11
        '
        Me.ToolBarButton11.Name = "ToolBarButton11"
        Me.ToolBarButton11.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'Sub11ToolBarButton
        '
        Me.Sub11ToolBarButton.ImageIndex = 0
        Me.Sub11ToolBarButton.Name = "Sub11ToolBarButton"
        Me.Sub11ToolBarButton.ToolTipText = "関連付け起動"
        '
        'Sub12ToolBarButton
        '
        Me.Sub12ToolBarButton.ImageIndex = 1
        Me.Sub12ToolBarButton.Name = "Sub12ToolBarButton"
        Me.Sub12ToolBarButton.ToolTipText = "Ｗｅｂ起動"
        '
        'Sub1MToolBarButton
        '
        Me.Sub1MToolBarButton.ImageIndex = 21
        Me.Sub1MToolBarButton.Name = "Sub1MToolBarButton"
        Me.Sub1MToolBarButton.ToolTipText = "めもめも起動"
        '
        'ToolBarButton12
        '
        Me.ToolBarButton12.Name = "ToolBarButton12"
        Me.ToolBarButton12.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'Sub13ToolBarButton
        '
        Me.Sub13ToolBarButton.ImageIndex = 2
        Me.Sub13ToolBarButton.Name = "Sub13ToolBarButton"
        Me.Sub13ToolBarButton.ToolTipText = "簡易計算"
        '
        'ToolBarButton15
        '
        Me.ToolBarButton15.Name = "ToolBarButton15"
        Me.ToolBarButton15.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'Sub14ToolBarButton
        '
        Me.Sub14ToolBarButton.ImageIndex = 3
        Me.Sub14ToolBarButton.Name = "Sub14ToolBarButton"
        Me.Sub14ToolBarButton.ToolTipText = "小文字変換"
        '
        'Sub15ToolBarButton
        '
        Me.Sub15ToolBarButton.ImageIndex = 4
        Me.Sub15ToolBarButton.Name = "Sub15ToolBarButton"
        Me.Sub15ToolBarButton.ToolTipText = "大文字変換"
        '
        'Sub16ToolBarButton
        '
        Me.Sub16ToolBarButton.ImageIndex = 5
        Me.Sub16ToolBarButton.Name = "Sub16ToolBarButton"
        Me.Sub16ToolBarButton.ToolTipText = "半角変換"
        '
        'Sub17ToolBarButton
        '
        Me.Sub17ToolBarButton.ImageIndex = 6
        Me.Sub17ToolBarButton.Name = "Sub17ToolBarButton"
        Me.Sub17ToolBarButton.ToolTipText = "全角変換"
        '
        'ToolBarButton17
        '
        Me.ToolBarButton17.Name = "ToolBarButton17"
        Me.ToolBarButton17.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'Sub18ToolBarButton
        '
        Me.Sub18ToolBarButton.ImageIndex = 7
        Me.Sub18ToolBarButton.Name = "Sub18ToolBarButton"
        Me.Sub18ToolBarButton.ToolTipText = "強制改行"
        '
        'Sub19ToolBarButton
        '
        Me.Sub19ToolBarButton.ImageIndex = 8
        Me.Sub19ToolBarButton.Name = "Sub19ToolBarButton"
        Me.Sub19ToolBarButton.ToolTipText = "条件改行"
        '
        'Sub1AToolBarButton
        '
        Me.Sub1AToolBarButton.ImageIndex = 9
        Me.Sub1AToolBarButton.Name = "Sub1AToolBarButton"
        Me.Sub1AToolBarButton.ToolTipText = "等間隔調整"
        '
        'Sub1BToolBarButton
        '
        Me.Sub1BToolBarButton.ImageIndex = 10
        Me.Sub1BToolBarButton.Name = "Sub1BToolBarButton"
        Me.Sub1BToolBarButton.ToolTipText = "昇順_行ソート"
        '
        'Sub1CToolBarButton
        '
        Me.Sub1CToolBarButton.ImageIndex = 11
        Me.Sub1CToolBarButton.Name = "Sub1CToolBarButton"
        Me.Sub1CToolBarButton.ToolTipText = "降順_行ソート"
        '
        'ToolBarButton19
        '
        Me.ToolBarButton19.Name = "ToolBarButton19"
        Me.ToolBarButton19.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'Sub1DToolBarButton
        '
        Me.Sub1DToolBarButton.ImageIndex = 12
        Me.Sub1DToolBarButton.Name = "Sub1DToolBarButton"
        Me.Sub1DToolBarButton.ToolTipText = "<左>任意文字挿入"
        '
        'Sub1EToolBarButton
        '
        Me.Sub1EToolBarButton.ImageIndex = 13
        Me.Sub1EToolBarButton.Name = "Sub1EToolBarButton"
        Me.Sub1EToolBarButton.ToolTipText = "<右>任意文字挿入"
        '
        'Sub1LToolBarButton
        '
        Me.Sub1LToolBarButton.ImageIndex = 20
        Me.Sub1LToolBarButton.Name = "Sub1LToolBarButton"
        Me.Sub1LToolBarButton.ToolTipText = "履歴挿入"
        '
        'ToolBarButton21
        '
        Me.ToolBarButton21.Name = "ToolBarButton21"
        Me.ToolBarButton21.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'Sub1FToolBarButton
        '
        Me.Sub1FToolBarButton.ImageIndex = 14
        Me.Sub1FToolBarButton.Name = "Sub1FToolBarButton"
        Me.Sub1FToolBarButton.ToolTipText = "改行除去"
        '
        'Sub1GToolBarButton
        '
        Me.Sub1GToolBarButton.ImageIndex = 15
        Me.Sub1GToolBarButton.Name = "Sub1GToolBarButton"
        Me.Sub1GToolBarButton.ToolTipText = "左右空白除去"
        '
        'Sub1HToolBarButton
        '
        Me.Sub1HToolBarButton.ImageIndex = 16
        Me.Sub1HToolBarButton.Name = "Sub1HToolBarButton"
        Me.Sub1HToolBarButton.ToolTipText = "左空白除去"
        '
        'Sub1IToolBarButton
        '
        Me.Sub1IToolBarButton.ImageIndex = 17
        Me.Sub1IToolBarButton.Name = "Sub1IToolBarButton"
        Me.Sub1IToolBarButton.ToolTipText = "右空白除去"
        '
        'ToolBarButton6
        '
        Me.ToolBarButton6.Name = "ToolBarButton6"
        Me.ToolBarButton6.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'Sub1JToolBarButton
        '
        Me.Sub1JToolBarButton.ImageIndex = 18
        Me.Sub1JToolBarButton.Name = "Sub1JToolBarButton"
        Me.Sub1JToolBarButton.ToolTipText = "暗号化"
        '
        'Sub1KToolBarButton
        '
        Me.Sub1KToolBarButton.ImageIndex = 19
        Me.Sub1KToolBarButton.Name = "Sub1KToolBarButton"
        Me.Sub1KToolBarButton.ToolTipText = "復号化"
        '
        'SubImageList1
        '
        Me.SubImageList1.ImageStream = CType(resources.GetObject("SubImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.SubImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.SubImageList1.Images.SetKeyName(0, "")
        Me.SubImageList1.Images.SetKeyName(1, "")
        Me.SubImageList1.Images.SetKeyName(2, "")
        Me.SubImageList1.Images.SetKeyName(3, "")
        Me.SubImageList1.Images.SetKeyName(4, "")
        Me.SubImageList1.Images.SetKeyName(5, "")
        Me.SubImageList1.Images.SetKeyName(6, "")
        Me.SubImageList1.Images.SetKeyName(7, "")
        Me.SubImageList1.Images.SetKeyName(8, "")
        Me.SubImageList1.Images.SetKeyName(9, "間隔調整.ico")
        Me.SubImageList1.Images.SetKeyName(10, "")
        Me.SubImageList1.Images.SetKeyName(11, "")
        Me.SubImageList1.Images.SetKeyName(12, "")
        Me.SubImageList1.Images.SetKeyName(13, "")
        Me.SubImageList1.Images.SetKeyName(14, "")
        Me.SubImageList1.Images.SetKeyName(15, "")
        Me.SubImageList1.Images.SetKeyName(16, "")
        Me.SubImageList1.Images.SetKeyName(17, "")
        Me.SubImageList1.Images.SetKeyName(18, "")
        Me.SubImageList1.Images.SetKeyName(19, "")
        Me.SubImageList1.Images.SetKeyName(20, "")
        Me.SubImageList1.Images.SetKeyName(21, "めもめも４.ico")
        '
        'MainStatusBar
        '
        Me.MainStatusBar.Location = New System.Drawing.Point(0, 319)
        Me.MainStatusBar.Name = "MainStatusBar"
        Me.MainStatusBar.Size = New System.Drawing.Size(600, 20)
        Me.MainStatusBar.TabIndex = 4
        '
        'MemoTabControl
        '
        Me.MemoTabControl.Controls.Add(Me.TabPage1)
        Me.MemoTabControl.Controls.Add(Me.TabPage2)
        Me.MemoTabControl.Controls.Add(Me.TabPage3)
        Me.MemoTabControl.Controls.Add(Me.TabPage4)
        Me.MemoTabControl.Controls.Add(Me.TabPage5)
        Me.MemoTabControl.Controls.Add(Me.TabPage6)
        Me.MemoTabControl.Controls.Add(Me.TabPage7)
        Me.MemoTabControl.Controls.Add(Me.TabPage8)
        Me.MemoTabControl.Controls.Add(Me.TabPage9)
        Me.MemoTabControl.Controls.Add(Me.TabPage10)
        Me.MemoTabControl.Location = New System.Drawing.Point(0, 52)
        Me.MemoTabControl.Name = "MemoTabControl"
        Me.MemoTabControl.SelectedIndex = 0
        Me.MemoTabControl.ShowToolTips = True
        Me.MemoTabControl.Size = New System.Drawing.Size(600, 22)
        Me.MemoTabControl.TabIndex = 2
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Transparent
        Me.TabPage1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(592, 0)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "第1面"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(592, 0)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "第2面"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(592, 0)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "第3面"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(592, 0)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "第4面"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(592, 0)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "第5面"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'TabPage6
        '
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(592, 0)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "第6面"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'TabPage7
        '
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(592, 0)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "第7面"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'TabPage8
        '
        Me.TabPage8.Location = New System.Drawing.Point(4, 22)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(592, 0)
        Me.TabPage8.TabIndex = 7
        Me.TabPage8.Text = "第8面"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'TabPage9
        '
        Me.TabPage9.Location = New System.Drawing.Point(4, 22)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Size = New System.Drawing.Size(592, 0)
        Me.TabPage9.TabIndex = 8
        Me.TabPage9.Text = "第9面"
        Me.TabPage9.UseVisualStyleBackColor = True
        '
        'TabPage10
        '
        Me.TabPage10.Location = New System.Drawing.Point(4, 22)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Size = New System.Drawing.Size(592, 0)
        Me.TabPage10.TabIndex = 9
        Me.TabPage10.Text = "第10面"
        Me.TabPage10.UseVisualStyleBackColor = True
        '
        'MainForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 12)
        Me.ClientSize = New System.Drawing.Size(600, 339)
        Me.Controls.Add(Me.MemoTabControl)
        Me.Controls.Add(Me.MainStatusBar)
        Me.Controls.Add(Me.SubToolBar1)
        Me.Controls.Add(Me.MainToolBar)
        Me.Controls.Add(Me.MemoBox)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Menu = Me.MainMenu
        Me.Name = "MainForm"
        Me.Text = "めもめも４"
        Me.MemoTabControl.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
