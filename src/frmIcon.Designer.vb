<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmIcon
    Inherits System.Windows.Forms.Form
#Region "Windows フォーム デザイナで生成されたコード "

    'フォームはコンポーネント一覧をクリーンアップするために dispose をオーバーライドします
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Windows フォーム デザイナで必要です
    Private components As System.ComponentModel.IContainer
    Public WithEvents imglst As System.Windows.Forms.ImageList
    Public WithEvents imglstMain As System.Windows.Forms.ImageList
    Public WithEvents imglstMain256 As System.Windows.Forms.ImageList
    Public WithEvents imglstSub256 As System.Windows.Forms.ImageList
    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です
    'Windows フォーム デザイナを使って変更できます  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmIcon))
        Me.imglst = New System.Windows.Forms.ImageList(Me.components)
        Me.imglstMain = New System.Windows.Forms.ImageList(Me.components)
        Me.imglstMain256 = New System.Windows.Forms.ImageList(Me.components)
        Me.imglstSub256 = New System.Windows.Forms.ImageList(Me.components)
        Me.SuspendLayout()
        '
        'imglst
        '
        Me.imglst.ImageStream = CType(resources.GetObject("imglst.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imglst.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.imglst.Images.SetKeyName(0, "up2")
        Me.imglst.Images.SetKeyName(1, "dn2")
        Me.imglst.Images.SetKeyName(2, "lt")
        Me.imglst.Images.SetKeyName(3, "lt2")
        Me.imglst.Images.SetKeyName(4, "rt")
        Me.imglst.Images.SetKeyName(5, "rt2")
        Me.imglst.Images.SetKeyName(6, "up")
        Me.imglst.Images.SetKeyName(7, "dn")
        Me.imglst.Images.SetKeyName(8, "gou")
        Me.imglst.Images.SetKeyName(9, "hyo")
        Me.imglst.Images.SetKeyName(10, "info16")
        Me.imglst.Images.SetKeyName(11, "info256")
        '
        'imglstMain
        '
        Me.imglstMain.ImageStream = CType(resources.GetObject("imglstMain.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imglstMain.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.imglstMain.Images.SetKeyName(0, "design")
        Me.imglstMain.Images.SetKeyName(1, "hyou")
        Me.imglstMain.Images.SetKeyName(2, "koji")
        Me.imglstMain.Images.SetKeyName(3, "close")
        Me.imglstMain.Images.SetKeyName(4, "return")
        Me.imglstMain.Images.SetKeyName(5, "page0")
        Me.imglstMain.Images.SetKeyName(6, "page1")
        Me.imglstMain.Images.SetKeyName(7, "page2")
        Me.imglstMain.Images.SetKeyName(8, "page3")
        Me.imglstMain.Images.SetKeyName(9, "preview")
        Me.imglstMain.Images.SetKeyName(10, "print")
        Me.imglstMain.Images.SetKeyName(11, "labeledit")
        Me.imglstMain.Images.SetKeyName(12, "picview")
        Me.imglstMain.Images.SetKeyName(13, "data")
        Me.imglstMain.Images.SetKeyName(14, "sortaz")
        Me.imglstMain.Images.SetKeyName(15, "sortza")
        Me.imglstMain.Images.SetKeyName(16, "single")
        Me.imglstMain.Images.SetKeyName(17, "sum")
        Me.imglstMain.Images.SetKeyName(18, "chksum")
        Me.imglstMain.Images.SetKeyName(19, "all")
        Me.imglstMain.Images.SetKeyName(20, "only")
        Me.imglstMain.Images.SetKeyName(21, "zoom0")
        Me.imglstMain.Images.SetKeyName(22, "zoom1")
        Me.imglstMain.Images.SetKeyName(23, "pageset")
        Me.imglstMain.Images.SetKeyName(24, "datalst")
        Me.imglstMain.Images.SetKeyName(25, "dsgnlst")
        Me.imglstMain.Images.SetKeyName(26, "jump")
        Me.imglstMain.Images.SetKeyName(27, "w99")
        Me.imglstMain.Images.SetKeyName(28, "w2001")
        Me.imglstMain.Images.SetKeyName(29, "w2000")
        Me.imglstMain.Images.SetKeyName(30, "w2002")
        Me.imglstMain.Images.SetKeyName(31, "w2004")
        Me.imglstMain.Images.SetKeyName(32, "w2005")
        Me.imglstMain.Images.SetKeyName(33, "kihon")
        Me.imglstMain.Images.SetKeyName(34, "builder")
        '
        'imglstMain256
        '
        Me.imglstMain256.ImageStream = CType(resources.GetObject("imglstMain256.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imglstMain256.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.imglstMain256.Images.SetKeyName(0, "IDM_MNUFILEEXIT1")
        Me.imglstMain256.Images.SetKeyName(1, "IDM_MNUFILENEW")
        Me.imglstMain256.Images.SetKeyName(2, "IDM_MNUFILEOVWRITE")
        Me.imglstMain256.Images.SetKeyName(3, "IDM_MNUFILEOPEN")
        Me.imglstMain256.Images.SetKeyName(4, "IDM_MNUSTYDEFAULT")
        Me.imglstMain256.Images.SetKeyName(5, "IDM_MNUSTYSAVE")
        Me.imglstMain256.Images.SetKeyName(6, "IDM_MNUSTYOPEN")
        Me.imglstMain256.Images.SetKeyName(7, "IDM_MNUFILEPREV")
        Me.imglstMain256.Images.SetKeyName(8, "IDM_MNUFILEPRINT")
        Me.imglstMain256.Images.SetKeyName(9, "IDM_MNUNEXTFORM")
        Me.imglstMain256.Images.SetKeyName(10, "IDM_MNUPREFORM")
        Me.imglstMain256.Images.SetKeyName(11, "IDM_MNUALLFORM")
        Me.imglstMain256.Images.SetKeyName(12, "IDM_MNUEDITFIND")
        Me.imglstMain256.Images.SetKeyName(13, "IDM_MNUVIEWDESIGN")
        Me.imglstMain256.Images.SetKeyName(14, "IDM_MNUVIEWMOVETOOL")
        Me.imglstMain256.Images.SetKeyName(15, "IDM_MNUVIEWPRO")
        Me.imglstMain256.Images.SetKeyName(16, "IDM_MNUVIEWSPREAD")
        Me.imglstMain256.Images.SetKeyName(17, "IDM_MNUVIEWFSIZE")
        Me.imglstMain256.Images.SetKeyName(18, "IDM_MNUVIEWDATA")
        Me.imglstMain256.Images.SetKeyName(19, "IDM_MNUEDITUNDO")
        Me.imglstMain256.Images.SetKeyName(20, "IDM_MNUEDITCUT")
        Me.imglstMain256.Images.SetKeyName(21, "IDM_MNUEDITCOPY")
        Me.imglstMain256.Images.SetKeyName(22, "IDM_MNUEDITPASTE")
        Me.imglstMain256.Images.SetKeyName(23, "IDM_MNUEDITDEL")
        Me.imglstMain256.Images.SetKeyName(24, "IDM_MNUPOPCUT")
        Me.imglstMain256.Images.SetKeyName(25, "IDM_MNUPOPCOPY")
        Me.imglstMain256.Images.SetKeyName(26, "IDM_MNUPOPPASTE")
        Me.imglstMain256.Images.SetKeyName(27, "IDM_MNUPOPDEL")
        Me.imglstMain256.Images.SetKeyName(28, "IDM_MNUPOPUNDO")
        Me.imglstMain256.Images.SetKeyName(29, "IDM_MNUTOOLSORT")
        Me.imglstMain256.Images.SetKeyName(30, "IDM_MNUTOOLKIHON")
        Me.imglstMain256.Images.SetKeyName(31, "IDM_MNUTOOLSYOKU")
        Me.imglstMain256.Images.SetKeyName(32, "IDM_MNUTOOLDOCUMAKER")
        Me.imglstMain256.Images.SetKeyName(33, "IDM_MNUFMTLABEL")
        Me.imglstMain256.Images.SetKeyName(34, "IDM_MNUFMTEASYSPR")
        Me.imglstMain256.Images.SetKeyName(35, "IDM_MNUFMTCOLOR")
        Me.imglstMain256.Images.SetKeyName(36, "IDM_MNUFILELOADSCAN")
        Me.imglstMain256.Images.SetKeyName(37, "IDM_MNUHELPMOVIE")
        Me.imglstMain256.Images.SetKeyName(38, "IDM_MNUHELPTOPIC")
        Me.imglstMain256.Images.SetKeyName(39, "IDM_MNUVIEWTOP")
        Me.imglstMain256.Images.SetKeyName(40, "IDM_MNUVIEWPREV")
        Me.imglstMain256.Images.SetKeyName(41, "IDM_MNUVIEWNEXT")
        Me.imglstMain256.Images.SetKeyName(42, "IDM_MNUVIEWLAST")
        Me.imglstMain256.Images.SetKeyName(43, "IDM_MNUINSBACKGR")
        Me.imglstMain256.Images.SetKeyName(44, "IDM_MNUFMTPIC")
        Me.imglstMain256.Images.SetKeyName(45, "IDM_MNUFMTVIEWPIC")
        Me.imglstMain256.Images.SetKeyName(46, "IDM_MNUFMTROCK")
        Me.imglstMain256.Images.SetKeyName(47, "IDM_MNUINSSHEET")
        Me.imglstMain256.Images.SetKeyName(48, "IDM_MNUINSPAGE")
        Me.imglstMain256.Images.SetKeyName(49, "IDM_MNUINSADDPAGE")
        Me.imglstMain256.Images.SetKeyName(50, "IDM_MNUEDITPAGEDEL")
        Me.imglstMain256.Images.SetKeyName(51, "IDM_MNUINSCOL")
        Me.imglstMain256.Images.SetKeyName(52, "IDM_MNUPOPCOL")
        Me.imglstMain256.Images.SetKeyName(53, "IDM_MNUINSADDCOL")
        Me.imglstMain256.Images.SetKeyName(54, "IDM_MNUEDITDELCOL")
        Me.imglstMain256.Images.SetKeyName(55, "IDM_MNUPOPDELCOL")
        Me.imglstMain256.Images.SetKeyName(56, "IDM_MNUINSROW")
        Me.imglstMain256.Images.SetKeyName(57, "IDM_MNUPOPROW")
        Me.imglstMain256.Images.SetKeyName(58, "IDM_MNUINSADDROW")
        Me.imglstMain256.Images.SetKeyName(59, "IDM_MNUEDITDELROW")
        Me.imglstMain256.Images.SetKeyName(60, "IDM_MNUPOPDELROW")
        Me.imglstMain256.Images.SetKeyName(61, "IDM_MNUINSCTRL0")
        Me.imglstMain256.Images.SetKeyName(62, "IDM_MNUINSCTRL1")
        Me.imglstMain256.Images.SetKeyName(63, "IDM_MNUINSCTRL2")
        Me.imglstMain256.Images.SetKeyName(64, "IDM_MNUINSCTRL3")
        Me.imglstMain256.Images.SetKeyName(65, "IDM_MNUINSCTRL4")
        Me.imglstMain256.Images.SetKeyName(66, "IDM_MNUINSCTRL5")
        Me.imglstMain256.Images.SetKeyName(67, "IDM_MNUINSCTRL6")
        Me.imglstMain256.Images.SetKeyName(68, "IDM_MNUINSCTRL7")
        Me.imglstMain256.Images.SetKeyName(69, "IDM_MNUINSCTRL8")
        Me.imglstMain256.Images.SetKeyName(70, "IDM_MNUALIGNR")
        Me.imglstMain256.Images.SetKeyName(71, "IDM_MNUALIGNB")
        Me.imglstMain256.Images.SetKeyName(72, "IDM_MNUALIGNL")
        Me.imglstMain256.Images.SetKeyName(73, "IDM_MNUALIGNT")
        Me.imglstMain256.Images.SetKeyName(74, "IDM_MNUHEIGHT")
        Me.imglstMain256.Images.SetKeyName(75, "IDM_MNUWIDTH")
        Me.imglstMain256.Images.SetKeyName(76, "IDM_MNUORDERBACK")
        Me.imglstMain256.Images.SetKeyName(77, "IDM_MNUORDERFRONT")
        Me.imglstMain256.Images.SetKeyName(78, "IDM_BOLD")
        Me.imglstMain256.Images.SetKeyName(79, "IDM_FONT")
        Me.imglstMain256.Images.SetKeyName(80, "IDM_FONTSIZE")
        Me.imglstMain256.Images.SetKeyName(81, "IDM_ITALIC")
        Me.imglstMain256.Images.SetKeyName(82, "IDM_MNUFONTZOOM0")
        Me.imglstMain256.Images.SetKeyName(83, "IDM_MNUFONTZOOM1")
        Me.imglstMain256.Images.SetKeyName(84, "IDM_UNDERLINE")
        Me.imglstMain256.Images.SetKeyName(85, "IDM_COLOR")
        Me.imglstMain256.Images.SetKeyName(86, "IDM_MNUGYOMASTER")
        Me.imglstMain256.Images.SetKeyName(87, "IDM_MNUTOOLGICHECK")
        Me.imglstMain256.Images.SetKeyName(88, "IDM_MNUTOOLKANKODAKA")
        Me.imglstMain256.Images.SetKeyName(89, "IDM_MNUFILEIMPORTEXCEL")
        Me.imglstMain256.Images.SetKeyName(90, "IDM_MNUFILEMAKEEXCEL")
        Me.imglstMain256.Images.SetKeyName(91, "IDM_MNUFILEEXIT")
        Me.imglstMain256.Images.SetKeyName(92, "IDM_MNUEDITTIKAN")
        '
        'imglstSub256
        '
        Me.imglstSub256.ImageStream = CType(resources.GetObject("imglstSub256.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imglstSub256.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.imglstSub256.Images.SetKeyName(0, "close")
        Me.imglstSub256.Images.SetKeyName(1, "return")
        Me.imglstSub256.Images.SetKeyName(2, "data")
        Me.imglstSub256.Images.SetKeyName(3, "design")
        Me.imglstSub256.Images.SetKeyName(4, "page0")
        Me.imglstSub256.Images.SetKeyName(5, "page1")
        Me.imglstSub256.Images.SetKeyName(6, "page2")
        Me.imglstSub256.Images.SetKeyName(7, "page3")
        Me.imglstSub256.Images.SetKeyName(8, "labeledit")
        Me.imglstSub256.Images.SetKeyName(9, "picview")
        Me.imglstSub256.Images.SetKeyName(10, "preview")
        Me.imglstSub256.Images.SetKeyName(11, "print")
        Me.imglstSub256.Images.SetKeyName(12, "pageset")
        Me.imglstSub256.Images.SetKeyName(13, "zoom1")
        Me.imglstSub256.Images.SetKeyName(14, "zoom0")
        Me.imglstSub256.Images.SetKeyName(15, "jump")
        Me.imglstSub256.Images.SetKeyName(16, "menu")
        Me.imglstSub256.Images.SetKeyName(17, "datalst")
        Me.imglstSub256.Images.SetKeyName(18, "kihon")
        Me.imglstSub256.Images.SetKeyName(19, "dsgnlst")
        Me.imglstSub256.Images.SetKeyName(20, "sortaz")
        Me.imglstSub256.Images.SetKeyName(21, "sortza")
        Me.imglstSub256.Images.SetKeyName(22, "single")
        Me.imglstSub256.Images.SetKeyName(23, "sum")
        Me.imglstSub256.Images.SetKeyName(24, "koji")
        Me.imglstSub256.Images.SetKeyName(25, "hyou")
        Me.imglstSub256.Images.SetKeyName(26, "openfolder")
        Me.imglstSub256.Images.SetKeyName(27, "all")
        Me.imglstSub256.Images.SetKeyName(28, "only")
        Me.imglstSub256.Images.SetKeyName(29, "builder")
        '
        'frmIcon
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(74, 48)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmIcon"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.Text = "アイコン"
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
