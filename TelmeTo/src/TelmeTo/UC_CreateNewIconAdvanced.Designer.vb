Imports DevExpress.XtraEditors.Repository

Namespace TelmeTo
Partial Class UC_CreateNewIconAdvanced
    Inherits DevExpress.XtraEditors.XtraUserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(UC_CreateNewIconAdvanced))
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject5 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject6 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject7 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject8 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.LayoutControl4 = New DevExpress.XtraLayout.LayoutControl()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.txtLeft = New DevExpress.XtraEditors.SpinEdit()
        Me.txtTop = New DevExpress.XtraEditors.SpinEdit()
        Me.LayoutControlGroup7 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem29 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem30 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem31 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControl2 = New DevExpress.XtraLayout.LayoutControl()
        Me.txtColor = New DevExpress.XtraEditors.ColorEdit()
        Me.cbFlip = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.txtAngle = New DevExpress.XtraEditors.ButtonEdit()
        Me.cbLocation = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.txtFont = New DevExpress.XtraEditors.ButtonEdit()
        Me.txtSize = New DevExpress.XtraEditors.SpinEdit()
        Me.Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem20 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem21 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem25 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem26 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem27 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControl3 = New DevExpress.XtraLayout.LayoutControl()
        Me.cbFlipImage = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.chkStretch = New DevExpress.XtraEditors.CheckEdit()
        Me.cbFlipFore = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LayoutControlGroup8 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem22 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem23 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem24 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleButton3 = New DevExpress.XtraEditors.SimpleButton()
        Me.chkAddToDb = New DevExpress.XtraEditors.CheckEdit()
        Me.btnMoveMargin = New DevExpress.XtraEditors.SimpleButton()
        Me.pbImagePreView = New System.Windows.Forms.PictureBox()
        Me.btnReset = New DevExpress.XtraEditors.SimpleButton()
        Me.txtImagePath = New DevExpress.XtraEditors.ButtonEdit()
        Me.cbTemplate = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.txtText = New DevExpress.XtraEditors.TextEdit()
        Me.chkText = New DevExpress.XtraEditors.CheckEdit()
        Me.txtCustomImage = New DevExpress.XtraEditors.ButtonEdit()
        Me.chkFolderTemplate = New DevExpress.XtraEditors.CheckEdit()
        Me.chkMargin = New DevExpress.XtraEditors.CheckEdit()
        Me.chkCustom = New DevExpress.XtraEditors.CheckEdit()
        Me.chkImage = New DevExpress.XtraEditors.CheckEdit()
        Me.lblMargin = New System.Windows.Forms.Label()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup4 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup5 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup6 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.GroupControl1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem28 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup10 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem32 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlGroup9 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.txtAdjust = New System.Windows.Forms.TextBox()
        Me.msgConfirmReset = New TelvaLin.Message.Message()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.LayoutControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl4.SuspendLayout()
        CType(Me.txtLeft.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTop.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl2.SuspendLayout()
        CType(Me.txtColor.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbFlip.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtAngle.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbLocation.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFont.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSize.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl3.SuspendLayout()
        CType(Me.cbFlipImage.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkStretch.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbFlipFore.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkAddToDb.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbImagePreView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtImagePath.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbTemplate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtText.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkText.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCustomImage.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkFolderTemplate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkMargin.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkCustom.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkImage.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl1
        '
        Me.LayoutControl1.AllowCustomization = False
        Me.LayoutControl1.Controls.Add(Me.LayoutControl4)
        Me.LayoutControl1.Controls.Add(Me.LayoutControl2)
        Me.LayoutControl1.Controls.Add(Me.LayoutControl3)
        Me.LayoutControl1.Controls.Add(Me.SimpleButton3)
        Me.LayoutControl1.Controls.Add(Me.chkAddToDb)
        Me.LayoutControl1.Controls.Add(Me.btnMoveMargin)
        Me.LayoutControl1.Controls.Add(Me.pbImagePreView)
        Me.LayoutControl1.Controls.Add(Me.btnReset)
        Me.LayoutControl1.Controls.Add(Me.txtImagePath)
        Me.LayoutControl1.Controls.Add(Me.cbTemplate)
        Me.LayoutControl1.Controls.Add(Me.txtText)
        Me.LayoutControl1.Controls.Add(Me.chkText)
        Me.LayoutControl1.Controls.Add(Me.txtCustomImage)
        Me.LayoutControl1.Controls.Add(Me.chkFolderTemplate)
        Me.LayoutControl1.Controls.Add(Me.chkMargin)
        Me.LayoutControl1.Controls.Add(Me.chkCustom)
        Me.LayoutControl1.Controls.Add(Me.chkImage)
        Me.LayoutControl1.Controls.Add(Me.lblMargin)
        resources.ApplyResources(Me.LayoutControl1, "LayoutControl1")
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(921, 278, 250, 350)
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        '
        'LayoutControl4
        '
        Me.LayoutControl4.Controls.Add(Me.SimpleButton2)
        Me.LayoutControl4.Controls.Add(Me.SimpleButton1)
        Me.LayoutControl4.Controls.Add(Me.txtLeft)
        Me.LayoutControl4.Controls.Add(Me.txtTop)
        resources.ApplyResources(Me.LayoutControl4, "LayoutControl4")
        Me.LayoutControl4.Name = "LayoutControl4"
        Me.LayoutControl4.Root = Me.LayoutControlGroup7
        '
        'SimpleButton2
        '
        resources.ApplyResources(Me.SimpleButton2, "SimpleButton2")
        Me.SimpleButton2.Name = "SimpleButton2"
        Me.SimpleButton2.StyleController = Me.LayoutControl4
        '
        'SimpleButton1
        '
        resources.ApplyResources(Me.SimpleButton1, "SimpleButton1")
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.StyleController = Me.LayoutControl4
        '
        'txtLeft
        '
        resources.ApplyResources(Me.txtLeft, "txtLeft")
        Me.txtLeft.Name = "txtLeft"
        Me.txtLeft.Properties.Appearance.Font = CType(resources.GetObject("txtLeft.Properties.Appearance.Font"), System.Drawing.Font)
        Me.txtLeft.Properties.Appearance.Options.UseFont = True
        Me.txtLeft.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("txtLeft.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.txtLeft.Properties.Mask.EditMask = resources.GetString("txtLeft.Properties.Mask.EditMask")
        Me.txtLeft.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("txtLeft.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.txtLeft.Properties.MaxValue = New Decimal(New Integer() {512, 0, 0, 0})
        Me.txtLeft.Properties.NullValuePrompt = resources.GetString("txtLeft.Properties.NullValuePrompt")
        Me.txtLeft.StyleController = Me.LayoutControl4
        '
        'txtTop
        '
        resources.ApplyResources(Me.txtTop, "txtTop")
        Me.txtTop.Name = "txtTop"
        Me.txtTop.Properties.Appearance.Font = CType(resources.GetObject("txtTop.Properties.Appearance.Font"), System.Drawing.Font)
        Me.txtTop.Properties.Appearance.Options.UseFont = True
        Me.txtTop.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("txtTop.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.txtTop.Properties.Mask.EditMask = resources.GetString("txtTop.Properties.Mask.EditMask")
        Me.txtTop.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("txtTop.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.txtTop.Properties.MaxValue = New Decimal(New Integer() {512, 0, 0, 0})
        Me.txtTop.Properties.NullValuePrompt = resources.GetString("txtTop.Properties.NullValuePrompt")
        Me.txtTop.StyleController = Me.LayoutControl4
        '
        'LayoutControlGroup7
        '
        Me.LayoutControlGroup7.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup7.GroupBordersVisible = False
        Me.LayoutControlGroup7.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem15, Me.LayoutControlItem29, Me.LayoutControlItem30, Me.LayoutControlItem31})
        Me.LayoutControlGroup7.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup7.Name = "Root"
        Me.LayoutControlGroup7.OptionsItemText.TextToControlDistance = 4
        Me.LayoutControlGroup7.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup7.Size = New System.Drawing.Size(283, 58)
        Me.LayoutControlGroup7.TextVisible = False
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.Control = Me.txtLeft
        Me.LayoutControlItem15.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem15.Name = "LayoutControlItem40"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(219, 26)
        resources.ApplyResources(Me.LayoutControlItem15, "LayoutControlItem40")
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(23, 13)
        '
        'LayoutControlItem29
        '
        Me.LayoutControlItem29.Control = Me.txtTop
        Me.LayoutControlItem29.Location = New System.Drawing.Point(0, 26)
        Me.LayoutControlItem29.Name = "LayoutControlItem42"
        Me.LayoutControlItem29.Size = New System.Drawing.Size(219, 28)
        resources.ApplyResources(Me.LayoutControlItem29, "LayoutControlItem42")
        Me.LayoutControlItem29.TextSize = New System.Drawing.Size(23, 13)
        '
        'LayoutControlItem30
        '
        Me.LayoutControlItem30.Control = Me.SimpleButton1
        Me.LayoutControlItem30.Location = New System.Drawing.Point(219, 0)
        Me.LayoutControlItem30.Name = "LayoutControlItem43"
        Me.LayoutControlItem30.Size = New System.Drawing.Size(60, 26)
        Me.LayoutControlItem30.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem30.TextVisible = False
        '
        'LayoutControlItem31
        '
        Me.LayoutControlItem31.Control = Me.SimpleButton2
        Me.LayoutControlItem31.Location = New System.Drawing.Point(219, 26)
        Me.LayoutControlItem31.Name = "LayoutControlItem44"
        Me.LayoutControlItem31.Size = New System.Drawing.Size(60, 28)
        Me.LayoutControlItem31.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem31.TextVisible = False
        '
        'LayoutControl2
        '
        Me.LayoutControl2.Controls.Add(Me.txtColor)
        Me.LayoutControl2.Controls.Add(Me.cbFlip)
        Me.LayoutControl2.Controls.Add(Me.txtAngle)
        Me.LayoutControl2.Controls.Add(Me.cbLocation)
        Me.LayoutControl2.Controls.Add(Me.txtFont)
        Me.LayoutControl2.Controls.Add(Me.txtSize)
        resources.ApplyResources(Me.LayoutControl2, "LayoutControl2")
        Me.LayoutControl2.Name = "LayoutControl2"
        Me.LayoutControl2.Root = Me.Root
        '
        'txtColor
        '
        resources.ApplyResources(Me.txtColor, "txtColor")
        Me.txtColor.Name = "txtColor"
        Me.txtColor.Properties.Appearance.Font = CType(resources.GetObject("txtColor.Properties.Appearance.Font"), System.Drawing.Font)
        Me.txtColor.Properties.Appearance.Options.UseFont = True
        Me.txtColor.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("txtColor.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.txtColor.Properties.Mask.EditMask = resources.GetString("txtColor.Properties.Mask.EditMask")
        Me.txtColor.Properties.NullValuePrompt = resources.GetString("txtColor.Properties.NullValuePrompt")
        Me.txtColor.StyleController = Me.LayoutControl2
        '
        'cbFlip
        '
        resources.ApplyResources(Me.cbFlip, "cbFlip")
        Me.cbFlip.Name = "cbFlip"
        Me.cbFlip.Properties.Appearance.Font = CType(resources.GetObject("cbFlip.Properties.Appearance.Font"), System.Drawing.Font)
        Me.cbFlip.Properties.Appearance.Options.UseFont = True
        Me.cbFlip.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("cbFlip.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.cbFlip.Properties.Items.AddRange(New Object() {resources.GetString("cbFlip.Properties.Items"), resources.GetString("cbFlip.Properties.Items1"), resources.GetString("cbFlip.Properties.Items2"), resources.GetString("cbFlip.Properties.Items3")})
        Me.cbFlip.Properties.NullValuePrompt = resources.GetString("cbFlip.Properties.NullValuePrompt")
        Me.cbFlip.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cbFlip.StyleController = Me.LayoutControl2
        '
        'txtAngle
        '
        resources.ApplyResources(Me.txtAngle, "txtAngle")
        Me.txtAngle.Name = "txtAngle"
        Me.txtAngle.Properties.Appearance.Font = CType(resources.GetObject("txtAngle.Properties.Appearance.Font"), System.Drawing.Font)
        Me.txtAngle.Properties.Appearance.Options.UseFont = True
        Me.txtAngle.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("txtAngle.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines), resources.GetString("txtAngle.Properties.Buttons1"), CType(resources.GetObject("txtAngle.Properties.Buttons2"), Integer), CType(resources.GetObject("txtAngle.Properties.Buttons3"), Boolean), CType(resources.GetObject("txtAngle.Properties.Buttons4"), Boolean), CType(resources.GetObject("txtAngle.Properties.Buttons5"), Boolean), CType(resources.GetObject("txtAngle.Properties.Buttons6"), DevExpress.XtraEditors.ImageLocation), CType(resources.GetObject("txtAngle.Properties.Buttons7"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, resources.GetString("txtAngle.Properties.Buttons8"), resources.GetObject("txtAngle.Properties.Buttons9"), CType(resources.GetObject("txtAngle.Properties.Buttons10"), DevExpress.Utils.SuperToolTip), CType(resources.GetObject("txtAngle.Properties.Buttons11"), Boolean)), New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("txtAngle.Properties.Buttons12"), DevExpress.XtraEditors.Controls.ButtonPredefines), resources.GetString("txtAngle.Properties.Buttons13"), CType(resources.GetObject("txtAngle.Properties.Buttons14"), Integer), CType(resources.GetObject("txtAngle.Properties.Buttons15"), Boolean), CType(resources.GetObject("txtAngle.Properties.Buttons16"), Boolean), CType(resources.GetObject("txtAngle.Properties.Buttons17"), Boolean), CType(resources.GetObject("txtAngle.Properties.Buttons18"), DevExpress.XtraEditors.ImageLocation), CType(resources.GetObject("txtAngle.Properties.Buttons19"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject2, resources.GetString("txtAngle.Properties.Buttons20"), resources.GetObject("txtAngle.Properties.Buttons21"), CType(resources.GetObject("txtAngle.Properties.Buttons22"), DevExpress.Utils.SuperToolTip), CType(resources.GetObject("txtAngle.Properties.Buttons23"), Boolean)), New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("txtAngle.Properties.Buttons24"), DevExpress.XtraEditors.Controls.ButtonPredefines), resources.GetString("txtAngle.Properties.Buttons25"), CType(resources.GetObject("txtAngle.Properties.Buttons26"), Integer), CType(resources.GetObject("txtAngle.Properties.Buttons27"), Boolean), CType(resources.GetObject("txtAngle.Properties.Buttons28"), Boolean), CType(resources.GetObject("txtAngle.Properties.Buttons29"), Boolean), CType(resources.GetObject("txtAngle.Properties.Buttons30"), DevExpress.XtraEditors.ImageLocation), CType(resources.GetObject("txtAngle.Properties.Buttons31"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject3, resources.GetString("txtAngle.Properties.Buttons32"), resources.GetObject("txtAngle.Properties.Buttons33"), CType(resources.GetObject("txtAngle.Properties.Buttons34"), DevExpress.Utils.SuperToolTip), CType(resources.GetObject("txtAngle.Properties.Buttons35"), Boolean)), New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("txtAngle.Properties.Buttons36"), DevExpress.XtraEditors.Controls.ButtonPredefines), resources.GetString("txtAngle.Properties.Buttons37"), CType(resources.GetObject("txtAngle.Properties.Buttons38"), Integer), CType(resources.GetObject("txtAngle.Properties.Buttons39"), Boolean), CType(resources.GetObject("txtAngle.Properties.Buttons40"), Boolean), CType(resources.GetObject("txtAngle.Properties.Buttons41"), Boolean), CType(resources.GetObject("txtAngle.Properties.Buttons42"), DevExpress.XtraEditors.ImageLocation), CType(resources.GetObject("txtAngle.Properties.Buttons43"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject4, resources.GetString("txtAngle.Properties.Buttons44"), resources.GetObject("txtAngle.Properties.Buttons45"), CType(resources.GetObject("txtAngle.Properties.Buttons46"), DevExpress.Utils.SuperToolTip), CType(resources.GetObject("txtAngle.Properties.Buttons47"), Boolean))})
        Me.txtAngle.Properties.Mask.EditMask = resources.GetString("txtAngle.Properties.Mask.EditMask")
        Me.txtAngle.Properties.Mask.MaskType = CType(resources.GetObject("txtAngle.Properties.Mask.MaskType"), DevExpress.XtraEditors.Mask.MaskType)
        Me.txtAngle.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("txtAngle.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.txtAngle.Properties.NullValuePrompt = resources.GetString("txtAngle.Properties.NullValuePrompt")
        Me.txtAngle.StyleController = Me.LayoutControl2
        '
        'cbLocation
        '
        resources.ApplyResources(Me.cbLocation, "cbLocation")
        Me.cbLocation.Name = "cbLocation"
        Me.cbLocation.Properties.Appearance.Font = CType(resources.GetObject("cbLocation.Properties.Appearance.Font"), System.Drawing.Font)
        Me.cbLocation.Properties.Appearance.Options.UseFont = True
        Me.cbLocation.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("cbLocation.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.cbLocation.Properties.Items.AddRange(New Object() {resources.GetString("cbLocation.Properties.Items"), resources.GetString("cbLocation.Properties.Items1"), resources.GetString("cbLocation.Properties.Items2"), resources.GetString("cbLocation.Properties.Items3"), resources.GetString("cbLocation.Properties.Items4"), resources.GetString("cbLocation.Properties.Items5"), resources.GetString("cbLocation.Properties.Items6"), resources.GetString("cbLocation.Properties.Items7"), resources.GetString("cbLocation.Properties.Items8")})
        Me.cbLocation.Properties.NullValuePrompt = resources.GetString("cbLocation.Properties.NullValuePrompt")
        Me.cbLocation.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cbLocation.StyleController = Me.LayoutControl2
        '
        'txtFont
        '
        resources.ApplyResources(Me.txtFont, "txtFont")
        Me.txtFont.Name = "txtFont"
        Me.txtFont.Properties.Appearance.Font = CType(resources.GetObject("txtFont.Properties.Appearance.Font"), System.Drawing.Font)
        Me.txtFont.Properties.Appearance.Options.UseFont = True
        Me.txtFont.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtFont.Properties.Mask.EditMask = resources.GetString("txtFont.Properties.Mask.EditMask")
        Me.txtFont.Properties.NullValuePrompt = resources.GetString("txtFont.Properties.NullValuePrompt")
        Me.txtFont.StyleController = Me.LayoutControl2
        '
        'txtSize
        '
        resources.ApplyResources(Me.txtSize, "txtSize")
        Me.txtSize.Name = "txtSize"
        Me.txtSize.Properties.Appearance.Font = CType(resources.GetObject("txtSize.Properties.Appearance.Font"), System.Drawing.Font)
        Me.txtSize.Properties.Appearance.Options.UseFont = True
        Me.txtSize.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("txtSize.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.txtSize.Properties.Mask.EditMask = resources.GetString("txtSize.Properties.Mask.EditMask")
        Me.txtSize.Properties.Mask.UseMaskAsDisplayFormat = CType(resources.GetObject("txtSize.Properties.Mask.UseMaskAsDisplayFormat"), Boolean)
        Me.txtSize.Properties.MaxValue = New Decimal(New Integer() {500, 0, 0, 0})
        Me.txtSize.Properties.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtSize.Properties.NullValuePrompt = resources.GetString("txtSize.Properties.NullValuePrompt")
        Me.txtSize.StyleController = Me.LayoutControl2
        '
        'Root
        '
        Me.Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Root.GroupBordersVisible = False
        Me.Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem20, Me.LayoutControlItem21, Me.LayoutControlItem19, Me.LayoutControlItem25, Me.LayoutControlItem26, Me.LayoutControlItem27})
        Me.Root.Location = New System.Drawing.Point(0, 0)
        Me.Root.Name = "Root"
        Me.Root.OptionsItemText.TextToControlDistance = 4
        Me.Root.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.Root.Size = New System.Drawing.Size(283, 138)
        Me.Root.TextVisible = False
        '
        'LayoutControlItem20
        '
        Me.LayoutControlItem20.Control = Me.txtFont
        Me.LayoutControlItem20.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem20.Name = "lciFont"
        Me.LayoutControlItem20.Size = New System.Drawing.Size(190, 26)
        resources.ApplyResources(Me.LayoutControlItem20, "lciFont")
        Me.LayoutControlItem20.TextSize = New System.Drawing.Size(51, 13)
        '
        'LayoutControlItem21
        '
        Me.LayoutControlItem21.Control = Me.txtSize
        Me.LayoutControlItem21.Location = New System.Drawing.Point(190, 0)
        Me.LayoutControlItem21.Name = "LayoutControlItem3"
        Me.LayoutControlItem21.Size = New System.Drawing.Size(89, 26)
        Me.LayoutControlItem21.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem21.TextVisible = False
        '
        'LayoutControlItem19
        '
        Me.LayoutControlItem19.Control = Me.txtColor
        Me.LayoutControlItem19.Location = New System.Drawing.Point(0, 26)
        Me.LayoutControlItem19.Name = "lciColor"
        Me.LayoutControlItem19.Size = New System.Drawing.Size(279, 26)
        resources.ApplyResources(Me.LayoutControlItem19, "lciColor")
        Me.LayoutControlItem19.TextSize = New System.Drawing.Size(51, 13)
        '
        'LayoutControlItem25
        '
        Me.LayoutControlItem25.Control = Me.cbLocation
        Me.LayoutControlItem25.Location = New System.Drawing.Point(0, 52)
        Me.LayoutControlItem25.Name = "LayoutControlItem32"
        Me.LayoutControlItem25.Size = New System.Drawing.Size(279, 26)
        resources.ApplyResources(Me.LayoutControlItem25, "LayoutControlItem32")
        Me.LayoutControlItem25.TextSize = New System.Drawing.Size(51, 13)
        '
        'LayoutControlItem26
        '
        Me.LayoutControlItem26.Control = Me.txtAngle
        Me.LayoutControlItem26.Location = New System.Drawing.Point(0, 78)
        Me.LayoutControlItem26.Name = "LayoutControlItem33"
        Me.LayoutControlItem26.Size = New System.Drawing.Size(279, 26)
        resources.ApplyResources(Me.LayoutControlItem26, "LayoutControlItem33")
        Me.LayoutControlItem26.TextSize = New System.Drawing.Size(51, 13)
        '
        'LayoutControlItem27
        '
        Me.LayoutControlItem27.Control = Me.cbFlip
        Me.LayoutControlItem27.Location = New System.Drawing.Point(0, 104)
        Me.LayoutControlItem27.Name = "LayoutControlItem34"
        Me.LayoutControlItem27.Size = New System.Drawing.Size(279, 30)
        resources.ApplyResources(Me.LayoutControlItem27, "LayoutControlItem34")
        Me.LayoutControlItem27.TextSize = New System.Drawing.Size(51, 13)
        '
        'LayoutControl3
        '
        Me.LayoutControl3.Controls.Add(Me.cbFlipImage)
        Me.LayoutControl3.Controls.Add(Me.chkStretch)
        Me.LayoutControl3.Controls.Add(Me.cbFlipFore)
        resources.ApplyResources(Me.LayoutControl3, "LayoutControl3")
        Me.LayoutControl3.Name = "LayoutControl3"
        Me.LayoutControl3.Root = Me.LayoutControlGroup8
        '
        'cbFlipImage
        '
        resources.ApplyResources(Me.cbFlipImage, "cbFlipImage")
        Me.cbFlipImage.Name = "cbFlipImage"
        Me.cbFlipImage.Properties.Appearance.Font = CType(resources.GetObject("cbFlipImage.Properties.Appearance.Font"), System.Drawing.Font)
        Me.cbFlipImage.Properties.Appearance.Options.UseFont = True
        Me.cbFlipImage.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("cbFlipImage.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.cbFlipImage.Properties.Items.AddRange(New Object() {resources.GetString("cbFlipImage.Properties.Items"), resources.GetString("cbFlipImage.Properties.Items1"), resources.GetString("cbFlipImage.Properties.Items2"), resources.GetString("cbFlipImage.Properties.Items3")})
        Me.cbFlipImage.Properties.NullValuePrompt = resources.GetString("cbFlipImage.Properties.NullValuePrompt")
        Me.cbFlipImage.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cbFlipImage.StyleController = Me.LayoutControl3
        '
        'chkStretch
        '
        resources.ApplyResources(Me.chkStretch, "chkStretch")
        Me.chkStretch.Name = "chkStretch"
        Me.chkStretch.Properties.Appearance.Font = CType(resources.GetObject("chkStretch.Properties.Appearance.Font"), System.Drawing.Font)
        Me.chkStretch.Properties.Appearance.Options.UseFont = True
        Me.chkStretch.Properties.Caption = resources.GetString("chkStretch.Properties.Caption")
        Me.chkStretch.StyleController = Me.LayoutControl3
        '
        'cbFlipFore
        '
        resources.ApplyResources(Me.cbFlipFore, "cbFlipFore")
        Me.cbFlipFore.Name = "cbFlipFore"
        Me.cbFlipFore.Properties.Appearance.Font = CType(resources.GetObject("cbFlipFore.Properties.Appearance.Font"), System.Drawing.Font)
        Me.cbFlipFore.Properties.Appearance.Options.UseFont = True
        Me.cbFlipFore.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("cbFlipFore.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.cbFlipFore.Properties.Items.AddRange(New Object() {resources.GetString("cbFlipFore.Properties.Items"), resources.GetString("cbFlipFore.Properties.Items1"), resources.GetString("cbFlipFore.Properties.Items2"), resources.GetString("cbFlipFore.Properties.Items3")})
        Me.cbFlipFore.Properties.NullValuePrompt = resources.GetString("cbFlipFore.Properties.NullValuePrompt")
        Me.cbFlipFore.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cbFlipFore.StyleController = Me.LayoutControl3
        '
        'LayoutControlGroup8
        '
        Me.LayoutControlGroup8.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup8.GroupBordersVisible = False
        Me.LayoutControlGroup8.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem22, Me.LayoutControlItem23, Me.LayoutControlItem24})
        Me.LayoutControlGroup8.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup8.Name = "Root"
        Me.LayoutControlGroup8.OptionsItemText.TextToControlDistance = 4
        Me.LayoutControlGroup8.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup8.Size = New System.Drawing.Size(283, 81)
        Me.LayoutControlGroup8.TextVisible = False
        '
        'LayoutControlItem22
        '
        Me.LayoutControlItem22.Control = Me.chkStretch
        Me.LayoutControlItem22.Location = New System.Drawing.Point(0, 52)
        Me.LayoutControlItem22.Name = "LayoutControlItem35"
        Me.LayoutControlItem22.Size = New System.Drawing.Size(279, 25)
        Me.LayoutControlItem22.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem22.TextVisible = False
        '
        'LayoutControlItem23
        '
        Me.LayoutControlItem23.Control = Me.cbFlipFore
        Me.LayoutControlItem23.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem23.Name = "LayoutControlItem36"
        Me.LayoutControlItem23.Size = New System.Drawing.Size(279, 26)
        resources.ApplyResources(Me.LayoutControlItem23, "LayoutControlItem36")
        Me.LayoutControlItem23.TextSize = New System.Drawing.Size(79, 13)
        '
        'LayoutControlItem24
        '
        Me.LayoutControlItem24.Control = Me.cbFlipImage
        Me.LayoutControlItem24.Location = New System.Drawing.Point(0, 26)
        Me.LayoutControlItem24.Name = "LayoutControlItem37"
        Me.LayoutControlItem24.Size = New System.Drawing.Size(279, 26)
        resources.ApplyResources(Me.LayoutControlItem24, "LayoutControlItem37")
        Me.LayoutControlItem24.TextSize = New System.Drawing.Size(79, 13)
        '
        'SimpleButton3
        '
        Me.SimpleButton3.Image = CType(resources.GetObject("SimpleButton3.Image"), System.Drawing.Image)
        Me.SimpleButton3.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        resources.ApplyResources(Me.SimpleButton3, "SimpleButton3")
        Me.SimpleButton3.Name = "SimpleButton3"
        Me.SimpleButton3.StyleController = Me.LayoutControl1
        '
        'chkAddToDb
        '
        resources.ApplyResources(Me.chkAddToDb, "chkAddToDb")
        Me.chkAddToDb.Name = "chkAddToDb"
        Me.chkAddToDb.Properties.Caption = resources.GetString("chkAddToDb.Properties.Caption")
        Me.chkAddToDb.StyleController = Me.LayoutControl1
        '
        'btnMoveMargin
        '
        Me.btnMoveMargin.Image = CType(resources.GetObject("btnMoveMargin.Image"), System.Drawing.Image)
        Me.btnMoveMargin.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        resources.ApplyResources(Me.btnMoveMargin, "btnMoveMargin")
        Me.btnMoveMargin.Name = "btnMoveMargin"
        Me.btnMoveMargin.StyleController = Me.LayoutControl1
        '
        'pbImagePreView
        '
        Me.pbImagePreView.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.pbImagePreView, "pbImagePreView")
        Me.pbImagePreView.Name = "pbImagePreView"
        Me.pbImagePreView.TabStop = False
        '
        'btnReset
        '
        Me.btnReset.Image = CType(resources.GetObject("btnReset.Image"), System.Drawing.Image)
        Me.btnReset.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        resources.ApplyResources(Me.btnReset, "btnReset")
        Me.btnReset.Name = "btnReset"
        Me.btnReset.StyleController = Me.LayoutControl1
        '
        'txtImagePath
        '
        resources.ApplyResources(Me.txtImagePath, "txtImagePath")
        Me.txtImagePath.Name = "txtImagePath"
        Me.txtImagePath.Properties.Appearance.Font = CType(resources.GetObject("txtImagePath.Properties.Appearance.Font"), System.Drawing.Font)
        Me.txtImagePath.Properties.Appearance.Options.UseFont = True
        Me.txtImagePath.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("txtImagePath.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines), resources.GetString("txtImagePath.Properties.Buttons1"), CType(resources.GetObject("txtImagePath.Properties.Buttons2"), Integer), CType(resources.GetObject("txtImagePath.Properties.Buttons3"), Boolean), CType(resources.GetObject("txtImagePath.Properties.Buttons4"), Boolean), CType(resources.GetObject("txtImagePath.Properties.Buttons5"), Boolean), CType(resources.GetObject("txtImagePath.Properties.Buttons6"), DevExpress.XtraEditors.ImageLocation), CType(resources.GetObject("txtImagePath.Properties.Buttons7"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject5, resources.GetString("txtImagePath.Properties.Buttons8"), resources.GetObject("txtImagePath.Properties.Buttons9"), CType(resources.GetObject("txtImagePath.Properties.Buttons10"), DevExpress.Utils.SuperToolTip), CType(resources.GetObject("txtImagePath.Properties.Buttons11"), Boolean)), New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("txtImagePath.Properties.Buttons12"), DevExpress.XtraEditors.Controls.ButtonPredefines), resources.GetString("txtImagePath.Properties.Buttons13"), CType(resources.GetObject("txtImagePath.Properties.Buttons14"), Integer), CType(resources.GetObject("txtImagePath.Properties.Buttons15"), Boolean), CType(resources.GetObject("txtImagePath.Properties.Buttons16"), Boolean), CType(resources.GetObject("txtImagePath.Properties.Buttons17"), Boolean), CType(resources.GetObject("txtImagePath.Properties.Buttons18"), DevExpress.XtraEditors.ImageLocation), CType(resources.GetObject("txtImagePath.Properties.Buttons19"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject6, resources.GetString("txtImagePath.Properties.Buttons20"), resources.GetObject("txtImagePath.Properties.Buttons21"), CType(resources.GetObject("txtImagePath.Properties.Buttons22"), DevExpress.Utils.SuperToolTip), CType(resources.GetObject("txtImagePath.Properties.Buttons23"), Boolean))})
        Me.txtImagePath.Properties.Mask.EditMask = resources.GetString("txtImagePath.Properties.Mask.EditMask")
        Me.txtImagePath.Properties.NullValuePrompt = resources.GetString("txtImagePath.Properties.NullValuePrompt")
        Me.txtImagePath.Properties.ReadOnly = True
        Me.txtImagePath.StyleController = Me.LayoutControl1
        '
        'cbTemplate
        '
        resources.ApplyResources(Me.cbTemplate, "cbTemplate")
        Me.cbTemplate.Name = "cbTemplate"
        Me.cbTemplate.Properties.Appearance.Font = CType(resources.GetObject("cbTemplate.Properties.Appearance.Font"), System.Drawing.Font)
        Me.cbTemplate.Properties.Appearance.Options.UseFont = True
        Me.cbTemplate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("cbTemplate.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines), resources.GetString("cbTemplate.Properties.Buttons1"), CType(resources.GetObject("cbTemplate.Properties.Buttons2"), Integer), CType(resources.GetObject("cbTemplate.Properties.Buttons3"), Boolean), CType(resources.GetObject("cbTemplate.Properties.Buttons4"), Boolean), CType(resources.GetObject("cbTemplate.Properties.Buttons5"), Boolean), CType(resources.GetObject("cbTemplate.Properties.Buttons6"), DevExpress.XtraEditors.ImageLocation), CType(resources.GetObject("cbTemplate.Properties.Buttons7"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject7, resources.GetString("cbTemplate.Properties.Buttons8"), resources.GetObject("cbTemplate.Properties.Buttons9"), CType(resources.GetObject("cbTemplate.Properties.Buttons10"), DevExpress.Utils.SuperToolTip), CType(resources.GetObject("cbTemplate.Properties.Buttons11"), Boolean))})
        Me.cbTemplate.Properties.Items.AddRange(New Object() {resources.GetString("cbTemplate.Properties.Items"), resources.GetString("cbTemplate.Properties.Items1"), resources.GetString("cbTemplate.Properties.Items2"), resources.GetString("cbTemplate.Properties.Items3"), resources.GetString("cbTemplate.Properties.Items4"), resources.GetString("cbTemplate.Properties.Items5"), resources.GetString("cbTemplate.Properties.Items6"), resources.GetString("cbTemplate.Properties.Items7"), resources.GetString("cbTemplate.Properties.Items8"), resources.GetString("cbTemplate.Properties.Items9"), resources.GetString("cbTemplate.Properties.Items10"), resources.GetString("cbTemplate.Properties.Items11"), resources.GetString("cbTemplate.Properties.Items12"), resources.GetString("cbTemplate.Properties.Items13"), resources.GetString("cbTemplate.Properties.Items14"), resources.GetString("cbTemplate.Properties.Items15"), resources.GetString("cbTemplate.Properties.Items16"), resources.GetString("cbTemplate.Properties.Items17"), resources.GetString("cbTemplate.Properties.Items18"), resources.GetString("cbTemplate.Properties.Items19"), resources.GetString("cbTemplate.Properties.Items20"), resources.GetString("cbTemplate.Properties.Items21"), resources.GetString("cbTemplate.Properties.Items22"), resources.GetString("cbTemplate.Properties.Items23"), resources.GetString("cbTemplate.Properties.Items24"), resources.GetString("cbTemplate.Properties.Items25"), resources.GetString("cbTemplate.Properties.Items26"), resources.GetString("cbTemplate.Properties.Items27"), resources.GetString("cbTemplate.Properties.Items28"), resources.GetString("cbTemplate.Properties.Items29"), resources.GetString("cbTemplate.Properties.Items30"), resources.GetString("cbTemplate.Properties.Items31"), resources.GetString("cbTemplate.Properties.Items32"), resources.GetString("cbTemplate.Properties.Items33"), resources.GetString("cbTemplate.Properties.Items34"), resources.GetString("cbTemplate.Properties.Items35"), resources.GetString("cbTemplate.Properties.Items36"), resources.GetString("cbTemplate.Properties.Items37"), resources.GetString("cbTemplate.Properties.Items38"), resources.GetString("cbTemplate.Properties.Items39"), resources.GetString("cbTemplate.Properties.Items40"), resources.GetString("cbTemplate.Properties.Items41"), resources.GetString("cbTemplate.Properties.Items42"), resources.GetString("cbTemplate.Properties.Items43"), resources.GetString("cbTemplate.Properties.Items44"), resources.GetString("cbTemplate.Properties.Items45"), resources.GetString("cbTemplate.Properties.Items46"), resources.GetString("cbTemplate.Properties.Items47"), resources.GetString("cbTemplate.Properties.Items48"), resources.GetString("cbTemplate.Properties.Items49"), resources.GetString("cbTemplate.Properties.Items50"), resources.GetString("cbTemplate.Properties.Items51"), resources.GetString("cbTemplate.Properties.Items52"), resources.GetString("cbTemplate.Properties.Items53"), resources.GetString("cbTemplate.Properties.Items54"), resources.GetString("cbTemplate.Properties.Items55"), resources.GetString("cbTemplate.Properties.Items56"), resources.GetString("cbTemplate.Properties.Items57"), resources.GetString("cbTemplate.Properties.Items58"), resources.GetString("cbTemplate.Properties.Items59"), resources.GetString("cbTemplate.Properties.Items60"), resources.GetString("cbTemplate.Properties.Items61"), resources.GetString("cbTemplate.Properties.Items62"), resources.GetString("cbTemplate.Properties.Items63"), resources.GetString("cbTemplate.Properties.Items64"), resources.GetString("cbTemplate.Properties.Items65"), resources.GetString("cbTemplate.Properties.Items66"), resources.GetString("cbTemplate.Properties.Items67"), resources.GetString("cbTemplate.Properties.Items68"), resources.GetString("cbTemplate.Properties.Items69"), resources.GetString("cbTemplate.Properties.Items70"), resources.GetString("cbTemplate.Properties.Items71"), resources.GetString("cbTemplate.Properties.Items72"), resources.GetString("cbTemplate.Properties.Items73"), resources.GetString("cbTemplate.Properties.Items74"), resources.GetString("cbTemplate.Properties.Items75"), resources.GetString("cbTemplate.Properties.Items76"), resources.GetString("cbTemplate.Properties.Items77"), resources.GetString("cbTemplate.Properties.Items78"), resources.GetString("cbTemplate.Properties.Items79"), resources.GetString("cbTemplate.Properties.Items80"), resources.GetString("cbTemplate.Properties.Items81"), resources.GetString("cbTemplate.Properties.Items82"), resources.GetString("cbTemplate.Properties.Items83"), resources.GetString("cbTemplate.Properties.Items84"), resources.GetString("cbTemplate.Properties.Items85"), resources.GetString("cbTemplate.Properties.Items86"), resources.GetString("cbTemplate.Properties.Items87"), resources.GetString("cbTemplate.Properties.Items88"), resources.GetString("cbTemplate.Properties.Items89"), resources.GetString("cbTemplate.Properties.Items90"), resources.GetString("cbTemplate.Properties.Items91"), resources.GetString("cbTemplate.Properties.Items92"), resources.GetString("cbTemplate.Properties.Items93"), resources.GetString("cbTemplate.Properties.Items94"), resources.GetString("cbTemplate.Properties.Items95"), resources.GetString("cbTemplate.Properties.Items96"), resources.GetString("cbTemplate.Properties.Items97"), resources.GetString("cbTemplate.Properties.Items98"), resources.GetString("cbTemplate.Properties.Items99"), resources.GetString("cbTemplate.Properties.Items100"), resources.GetString("cbTemplate.Properties.Items101"), resources.GetString("cbTemplate.Properties.Items102"), resources.GetString("cbTemplate.Properties.Items103"), resources.GetString("cbTemplate.Properties.Items104"), resources.GetString("cbTemplate.Properties.Items105"), resources.GetString("cbTemplate.Properties.Items106"), resources.GetString("cbTemplate.Properties.Items107"), resources.GetString("cbTemplate.Properties.Items108"), resources.GetString("cbTemplate.Properties.Items109"), resources.GetString("cbTemplate.Properties.Items110"), resources.GetString("cbTemplate.Properties.Items111")})
        Me.cbTemplate.Properties.NullValuePrompt = resources.GetString("cbTemplate.Properties.NullValuePrompt")
        Me.cbTemplate.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cbTemplate.StyleController = Me.LayoutControl1
        '
        'txtText
        '
        resources.ApplyResources(Me.txtText, "txtText")
        Me.txtText.Name = "txtText"
        Me.txtText.Properties.Appearance.Font = CType(resources.GetObject("txtText.Properties.Appearance.Font"), System.Drawing.Font)
        Me.txtText.Properties.Appearance.Options.UseFont = True
        Me.txtText.Properties.Mask.EditMask = resources.GetString("txtText.Properties.Mask.EditMask")
        Me.txtText.Properties.NullValuePrompt = resources.GetString("txtText.Properties.NullValuePrompt")
        Me.txtText.Properties.NullValuePromptShowForEmptyValue = CType(resources.GetObject("txtText.Properties.NullValuePromptShowForEmptyValue"), Boolean)
        Me.txtText.StyleController = Me.LayoutControl1
        '
        'chkText
        '
        resources.ApplyResources(Me.chkText, "chkText")
        Me.chkText.Name = "chkText"
        Me.chkText.Properties.Caption = resources.GetString("chkText.Properties.Caption")
        Me.chkText.StyleController = Me.LayoutControl1
        '
        'txtCustomImage
        '
        resources.ApplyResources(Me.txtCustomImage, "txtCustomImage")
        Me.txtCustomImage.Name = "txtCustomImage"
        Me.txtCustomImage.Properties.Appearance.Font = CType(resources.GetObject("txtCustomImage.Properties.Appearance.Font"), System.Drawing.Font)
        Me.txtCustomImage.Properties.Appearance.Options.UseFont = True
        Me.txtCustomImage.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(resources.GetObject("txtCustomImage.Properties.Buttons"), DevExpress.XtraEditors.Controls.ButtonPredefines), resources.GetString("txtCustomImage.Properties.Buttons1"), CType(resources.GetObject("txtCustomImage.Properties.Buttons2"), Integer), CType(resources.GetObject("txtCustomImage.Properties.Buttons3"), Boolean), CType(resources.GetObject("txtCustomImage.Properties.Buttons4"), Boolean), CType(resources.GetObject("txtCustomImage.Properties.Buttons5"), Boolean), CType(resources.GetObject("txtCustomImage.Properties.Buttons6"), DevExpress.XtraEditors.ImageLocation), CType(resources.GetObject("txtCustomImage.Properties.Buttons7"), System.Drawing.Image), New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject8, resources.GetString("txtCustomImage.Properties.Buttons8"), resources.GetObject("txtCustomImage.Properties.Buttons9"), CType(resources.GetObject("txtCustomImage.Properties.Buttons10"), DevExpress.Utils.SuperToolTip), CType(resources.GetObject("txtCustomImage.Properties.Buttons11"), Boolean))})
        Me.txtCustomImage.Properties.Mask.EditMask = resources.GetString("txtCustomImage.Properties.Mask.EditMask")
        Me.txtCustomImage.Properties.NullValuePrompt = resources.GetString("txtCustomImage.Properties.NullValuePrompt")
        Me.txtCustomImage.Properties.ReadOnly = True
        Me.txtCustomImage.StyleController = Me.LayoutControl1
        '
        'chkFolderTemplate
        '
        resources.ApplyResources(Me.chkFolderTemplate, "chkFolderTemplate")
        Me.chkFolderTemplate.Name = "chkFolderTemplate"
        Me.chkFolderTemplate.Properties.Caption = resources.GetString("chkFolderTemplate.Properties.Caption")
        Me.chkFolderTemplate.Properties.RadioGroupIndex = 1
        Me.chkFolderTemplate.StyleController = Me.LayoutControl1
        Me.chkFolderTemplate.TabStop = False
        '
        'chkMargin
        '
        resources.ApplyResources(Me.chkMargin, "chkMargin")
        Me.chkMargin.Name = "chkMargin"
        Me.chkMargin.Properties.Caption = resources.GetString("chkMargin.Properties.Caption")
        Me.chkMargin.StyleController = Me.LayoutControl1
        '
        'chkCustom
        '
        resources.ApplyResources(Me.chkCustom, "chkCustom")
        Me.chkCustom.Name = "chkCustom"
        Me.chkCustom.Properties.Caption = resources.GetString("chkCustom.Properties.Caption")
        Me.chkCustom.Properties.RadioGroupIndex = 1
        Me.chkCustom.StyleController = Me.LayoutControl1
        Me.chkCustom.TabStop = False
        '
        'chkImage
        '
        resources.ApplyResources(Me.chkImage, "chkImage")
        Me.chkImage.Name = "chkImage"
        Me.chkImage.Properties.Appearance.Font = CType(resources.GetObject("chkImage.Properties.Appearance.Font"), System.Drawing.Font)
        Me.chkImage.Properties.Appearance.Options.UseFont = True
        Me.chkImage.Properties.Caption = resources.GetString("chkImage.Properties.Caption")
        Me.chkImage.StyleController = Me.LayoutControl1
        '
        'lblMargin
        '
        resources.ApplyResources(Me.lblMargin, "lblMargin")
        Me.lblMargin.ForeColor = System.Drawing.Color.Red
        Me.lblMargin.Name = "lblMargin"
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup2, Me.LayoutControlGroup3, Me.LayoutControlGroup4, Me.LayoutControlGroup5, Me.LayoutControlGroup6, Me.LayoutControlItem13, Me.LayoutControlItem10, Me.LayoutControlItem18, Me.GroupControl1, Me.LayoutControlGroup10, Me.EmptySpaceItem2, Me.LayoutControlGroup9, Me.LayoutControlItem17})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(689, 492)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem8, Me.LayoutControlItem9})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(529, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(160, 90)
        resources.ApplyResources(Me.LayoutControlGroup2, "LayoutControlGroup2")
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.chkText
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem8.Name = "lciShowMessage"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(154, 23)
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextVisible = False
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.txtText
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 23)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(154, 42)
        resources.ApplyResources(Me.LayoutControlItem9, "LayoutControlItem9")
        Me.LayoutControlItem9.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(111, 13)
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem6, Me.LayoutControlItem7})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(332, 0)
        Me.LayoutControlGroup3.Name = "lcgImage"
        Me.LayoutControlGroup3.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(197, 90)
        resources.ApplyResources(Me.LayoutControlGroup3, "lcgImage")
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.chkImage
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem6.Name = "lciImage"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(191, 23)
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextVisible = False
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.txtImagePath
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 23)
        Me.LayoutControlItem7.Name = "lciImageUrl"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(191, 42)
        resources.ApplyResources(Me.LayoutControlItem7, "lciImageUrl")
        Me.LayoutControlItem7.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(111, 13)
        '
        'LayoutControlGroup4
        '
        Me.LayoutControlGroup4.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem4, Me.LayoutControlItem5})
        Me.LayoutControlGroup4.Location = New System.Drawing.Point(160, 0)
        Me.LayoutControlGroup4.Name = "lcgCustom"
        Me.LayoutControlGroup4.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup4.Size = New System.Drawing.Size(172, 90)
        resources.ApplyResources(Me.LayoutControlGroup4, "lcgCustom")
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.chkCustom
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem4.Name = "lciCustomImage"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(166, 23)
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.txtCustomImage
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 23)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(166, 42)
        resources.ApplyResources(Me.LayoutControlItem5, "LayoutControlItem5")
        Me.LayoutControlItem5.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(111, 13)
        '
        'LayoutControlGroup5
        '
        Me.LayoutControlGroup5.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem2, Me.LayoutControlItem3})
        Me.LayoutControlGroup5.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup5.Name = "lcgFolderTemplate"
        Me.LayoutControlGroup5.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup5.Size = New System.Drawing.Size(160, 90)
        resources.ApplyResources(Me.LayoutControlGroup5, "lcgFolderTemplate")
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.chkFolderTemplate
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem2.Name = "lciFolderTemplate"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(154, 23)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.cbTemplate
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 23)
        Me.LayoutControlItem3.Name = "lciTemplate"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(154, 42)
        resources.ApplyResources(Me.LayoutControlItem3, "lciTemplate")
        Me.LayoutControlItem3.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(111, 13)
        '
        'LayoutControlGroup6
        '
        Me.LayoutControlGroup6.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem11, Me.LayoutControlItem12, Me.LayoutControlItem1})
        Me.LayoutControlGroup6.Location = New System.Drawing.Point(297, 181)
        Me.LayoutControlGroup6.Name = "lcgMargin"
        Me.LayoutControlGroup6.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup6.Size = New System.Drawing.Size(392, 51)
        resources.ApplyResources(Me.LayoutControlGroup6, "lcgMargin")
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.chkMargin
        Me.LayoutControlItem11.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem11.Name = "lciMargin"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(197, 26)
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem11.TextVisible = False
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.btnReset
        Me.LayoutControlItem12.Location = New System.Drawing.Point(197, 0)
        Me.LayoutControlItem12.Name = "lci_ResetImage"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(158, 26)
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem12.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.btnMoveMargin
        Me.LayoutControlItem1.Location = New System.Drawing.Point(355, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(31, 26)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem13.AppearanceItemCaption.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.LayoutControlItem13.Control = Me.pbImagePreView
        Me.LayoutControlItem13.Location = New System.Drawing.Point(297, 232)
        Me.LayoutControlItem13.Name = "lciImagePreView"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(392, 234)
        resources.ApplyResources(Me.LayoutControlItem13, "lciImagePreView")
        Me.LayoutControlItem13.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(111, 13)
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.lblMargin
        Me.LayoutControlItem10.Location = New System.Drawing.Point(297, 90)
        Me.LayoutControlItem10.MinSize = New System.Drawing.Size(26, 26)
        Me.LayoutControlItem10.Name = "lblMargin"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(392, 91)
        Me.LayoutControlItem10.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem10.TextVisible = False
        '
        'LayoutControlItem18
        '
        Me.LayoutControlItem18.Control = Me.SimpleButton3
        Me.LayoutControlItem18.Location = New System.Drawing.Point(661, 466)
        Me.LayoutControlItem18.MaxSize = New System.Drawing.Size(28, 26)
        Me.LayoutControlItem18.MinSize = New System.Drawing.Size(28, 26)
        Me.LayoutControlItem18.Name = "LayoutControlItem18"
        Me.LayoutControlItem18.Size = New System.Drawing.Size(28, 26)
        Me.LayoutControlItem18.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem18.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem18.TextVisible = False
        '
        'GroupControl1
        '
        Me.GroupControl1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem28})
        Me.GroupControl1.Location = New System.Drawing.Point(0, 295)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.OptionsItemText.TextToControlDistance = 4
        Me.GroupControl1.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.GroupControl1.Size = New System.Drawing.Size(297, 171)
        resources.ApplyResources(Me.GroupControl1, "GroupControl1")
        '
        'LayoutControlItem28
        '
        Me.LayoutControlItem28.Control = Me.LayoutControl2
        Me.LayoutControlItem28.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem28.Name = "LayoutControlItem28"
        Me.LayoutControlItem28.Size = New System.Drawing.Size(287, 142)
        Me.LayoutControlItem28.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem28.TextVisible = False
        '
        'LayoutControlGroup10
        '
        Me.LayoutControlGroup10.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem32})
        Me.LayoutControlGroup10.Location = New System.Drawing.Point(0, 90)
        Me.LayoutControlGroup10.Name = "LayoutControlGroup10"
        Me.LayoutControlGroup10.OptionsItemText.TextToControlDistance = 4
        Me.LayoutControlGroup10.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup10.Size = New System.Drawing.Size(297, 91)
        resources.ApplyResources(Me.LayoutControlGroup10, "LayoutControlGroup10")
        '
        'LayoutControlItem32
        '
        Me.LayoutControlItem32.Control = Me.LayoutControl4
        Me.LayoutControlItem32.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem32.Name = "LayoutControlItem32"
        Me.LayoutControlItem32.Size = New System.Drawing.Size(287, 62)
        Me.LayoutControlItem32.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem32.TextVisible = False
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(0, 466)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(297, 26)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlGroup9
        '
        Me.LayoutControlGroup9.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem14})
        Me.LayoutControlGroup9.Location = New System.Drawing.Point(0, 181)
        Me.LayoutControlGroup9.Name = "LayoutControlGroup9"
        Me.LayoutControlGroup9.OptionsItemText.TextToControlDistance = 4
        Me.LayoutControlGroup9.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup9.Size = New System.Drawing.Size(297, 114)
        resources.ApplyResources(Me.LayoutControlGroup9, "LayoutControlGroup9")
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.LayoutControl3
        Me.LayoutControlItem14.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(287, 85)
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem14.TextVisible = False
        '
        'LayoutControlItem17
        '
        Me.LayoutControlItem17.Control = Me.chkAddToDb
        Me.LayoutControlItem17.Location = New System.Drawing.Point(297, 466)
        Me.LayoutControlItem17.Name = "LayoutControlItem17"
        Me.LayoutControlItem17.Size = New System.Drawing.Size(364, 26)
        Me.LayoutControlItem17.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem17.TextVisible = False
        '
        'txtAdjust
        '
        resources.ApplyResources(Me.txtAdjust, "txtAdjust")
        Me.txtAdjust.Name = "txtAdjust"
        '
        'msgConfirmReset
        '
        Me.msgConfirmReset.Buttons = System.Windows.Forms.MessageBoxButtons.YesNo
        resources.ApplyResources(Me.msgConfirmReset, "msgConfirmReset")
        Me.msgConfirmReset.FormLocation = New System.Drawing.Point(0, 0)
        Me.msgConfirmReset.ParentForm = Nothing
        Me.msgConfirmReset.WinLocation = System.Windows.Forms.FormStartPosition.CenterScreen
        '
        'UC_CreateNewIconAdvanced
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LayoutControl1)
        Me.Controls.Add(Me.txtAdjust)
        Me.Name = "UC_CreateNewIconAdvanced"
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.LayoutControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl4.ResumeLayout(False)
        CType(Me.txtLeft.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTop.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl2.ResumeLayout(False)
        CType(Me.txtColor.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbFlip.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtAngle.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbLocation.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFont.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSize.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl3.ResumeLayout(False)
        CType(Me.cbFlipImage.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkStretch.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbFlipFore.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkAddToDb.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbImagePreView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtImagePath.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbTemplate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtText.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkText.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCustomImage.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkFolderTemplate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkMargin.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkCustom.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkImage.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
End Namespace
