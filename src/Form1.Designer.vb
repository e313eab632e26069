<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Timer_1Hz As System.Windows.Forms.Timer
    Friend WithEvents GroupBox_ShutDown As System.Windows.Forms.GroupBox
    Friend WithEvents MyButton_ShutDownEnable As Theremino_Helper.MyButton
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btn_CloseAll As Theremino_Helper.MyButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_SlotCursorY As Theremino_Helper.MyTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_SlotCursorX As Theremino_Helper.MyTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Timer_60Hz As System.Windows.Forms.Timer
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_SlotBarcode As Theremino_Helper.MyTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt_BarCode As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label_Code As System.Windows.Forms.Label
    'N.B.: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata con Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Dim DesignerRectTracker1 As Theremino_Helper.DesignerRectTracker = New Theremino_Helper.DesignerRectTracker
        Dim cBlendItems1 As Theremino_Helper.cBlendItems = New Theremino_Helper.cBlendItems
        Dim cBlendItems2 As Theremino_Helper.cBlendItems = New Theremino_Helper.cBlendItems
        Dim DesignerRectTracker2 As Theremino_Helper.DesignerRectTracker = New Theremino_Helper.DesignerRectTracker
        Dim DesignerRectTracker3 As Theremino_Helper.DesignerRectTracker = New Theremino_Helper.DesignerRectTracker
        Dim cBlendItems3 As Theremino_Helper.cBlendItems = New Theremino_Helper.cBlendItems
        Dim cBlendItems4 As Theremino_Helper.cBlendItems = New Theremino_Helper.cBlendItems
        Dim DesignerRectTracker4 As Theremino_Helper.DesignerRectTracker = New Theremino_Helper.DesignerRectTracker
        Me.Timer_1Hz = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox_ShutDown = New System.Windows.Forms.GroupBox
        Me.btn_CloseAll = New Theremino_Helper.MyButton
        Me.MyButton_ShutDownEnable = New Theremino_Helper.MyButton
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.txt_SlotCursorY = New Theremino_Helper.MyTextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txt_SlotCursorX = New Theremino_Helper.MyTextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Timer_60Hz = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label_Code = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txt_BarCode = New System.Windows.Forms.TextBox
        Me.txt_SlotBarcode = New Theremino_Helper.MyTextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox_ShutDown.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Timer_1Hz
        '
        '
        'GroupBox_ShutDown
        '
        Me.GroupBox_ShutDown.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.GroupBox_ShutDown.Controls.Add(Me.btn_CloseAll)
        Me.GroupBox_ShutDown.Controls.Add(Me.MyButton_ShutDownEnable)
        Me.GroupBox_ShutDown.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox_ShutDown.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox_ShutDown.Name = "GroupBox_ShutDown"
        Me.GroupBox_ShutDown.Size = New System.Drawing.Size(196, 57)
        Me.GroupBox_ShutDown.TabIndex = 149
        Me.GroupBox_ShutDown.TabStop = False
        Me.GroupBox_ShutDown.Text = "Shut down"
        '
        'btn_CloseAll
        '
        Me.btn_CloseAll.BorderShow = False
        DesignerRectTracker1.IsActive = False
        DesignerRectTracker1.TrackerRectangle = CType(resources.GetObject("DesignerRectTracker1.TrackerRectangle"), System.Drawing.RectangleF)
        Me.btn_CloseAll.CenterPtTracker = DesignerRectTracker1
        cBlendItems1.iColor = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(192, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(140, Byte), Integer), CType(CType(140, Byte), Integer))}
        cBlendItems1.iPoint = New Single() {0.0!, 0.5017921!, 1.0!}
        Me.btn_CloseAll.ColorFillBlend = cBlendItems1
        cBlendItems2.iColor = New System.Drawing.Color() {System.Drawing.Color.Red, System.Drawing.Color.Orange, System.Drawing.Color.Orange}
        cBlendItems2.iPoint = New Single() {0.0!, 0.5!, 1.0!}
        Me.btn_CloseAll.ColorFillBlendChecked = cBlendItems2
        Me.btn_CloseAll.ColorFillSolid = System.Drawing.SystemColors.Control
        Me.btn_CloseAll.ColorFillSolidChecked = System.Drawing.SystemColors.Control
        Me.btn_CloseAll.Corners.All = CType(6, Short)
        Me.btn_CloseAll.Corners.LowerLeft = CType(6, Short)
        Me.btn_CloseAll.Corners.LowerRight = CType(6, Short)
        Me.btn_CloseAll.Corners.UpperLeft = CType(6, Short)
        Me.btn_CloseAll.Corners.UpperRight = CType(6, Short)
        Me.btn_CloseAll.DimFactorOver = 30
        Me.btn_CloseAll.FillType = Theremino_Helper.MyButton.eFillType.LinearVertical
        Me.btn_CloseAll.FillTypeChecked = Theremino_Helper.MyButton.eFillType.GradientPath
        Me.btn_CloseAll.FocalPoints.CenterPtX = 0.8181818!
        Me.btn_CloseAll.FocalPoints.CenterPtY = 0.4827586!
        Me.btn_CloseAll.FocalPoints.FocusPtX = 0!
        Me.btn_CloseAll.FocalPoints.FocusPtY = 0!
        Me.btn_CloseAll.FocalPointsChecked.CenterPtX = 0.5!
        Me.btn_CloseAll.FocalPointsChecked.CenterPtY = 0.5!
        Me.btn_CloseAll.FocalPointsChecked.FocusPtX = 0!
        Me.btn_CloseAll.FocalPointsChecked.FocusPtY = 0!
        DesignerRectTracker2.IsActive = False
        DesignerRectTracker2.TrackerRectangle = CType(resources.GetObject("DesignerRectTracker2.TrackerRectangle"), System.Drawing.RectangleF)
        Me.btn_CloseAll.FocusPtTracker = DesignerRectTracker2
        Me.btn_CloseAll.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_CloseAll.Image = Nothing
        Me.btn_CloseAll.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btn_CloseAll.ImageIndex = 0
        Me.btn_CloseAll.ImageSize = New System.Drawing.Size(16, 16)
        Me.btn_CloseAll.Location = New System.Drawing.Point(105, 21)
        Me.btn_CloseAll.Name = "btn_CloseAll"
        Me.btn_CloseAll.Shape = Theremino_Helper.MyButton.eShape.Rectangle
        Me.btn_CloseAll.SideImage = Nothing
        Me.btn_CloseAll.SideImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_CloseAll.SideImageSize = New System.Drawing.Size(16, 16)
        Me.btn_CloseAll.Size = New System.Drawing.Size(82, 29)
        Me.btn_CloseAll.TabIndex = 80
        Me.btn_CloseAll.Text = "Close all applications"
        Me.btn_CloseAll.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btn_CloseAll.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btn_CloseAll.TextMargin = New System.Windows.Forms.Padding(0)
        Me.btn_CloseAll.TextShadow = System.Drawing.Color.Transparent
        '
        'MyButton_ShutDownEnable
        '
        Me.MyButton_ShutDownEnable.BorderShow = False
        DesignerRectTracker3.IsActive = False
        DesignerRectTracker3.TrackerRectangle = CType(resources.GetObject("DesignerRectTracker3.TrackerRectangle"), System.Drawing.RectangleF)
        Me.MyButton_ShutDownEnable.CenterPtTracker = DesignerRectTracker3
        Me.MyButton_ShutDownEnable.CheckButton = True
        cBlendItems3.iColor = New System.Drawing.Color() {System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(220, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(192, Byte), Integer)), System.Drawing.Color.FromArgb(CType(CType(150, Byte), Integer), CType(CType(140, Byte), Integer), CType(CType(140, Byte), Integer))}
        cBlendItems3.iPoint = New Single() {0.0!, 0.5017921!, 1.0!}
        Me.MyButton_ShutDownEnable.ColorFillBlend = cBlendItems3
        cBlendItems4.iColor = New System.Drawing.Color() {System.Drawing.Color.Red, System.Drawing.Color.Orange, System.Drawing.Color.Orange}
        cBlendItems4.iPoint = New Single() {0.0!, 0.5!, 1.0!}
        Me.MyButton_ShutDownEnable.ColorFillBlendChecked = cBlendItems4
        Me.MyButton_ShutDownEnable.ColorFillSolid = System.Drawing.SystemColors.Control
        Me.MyButton_ShutDownEnable.ColorFillSolidChecked = System.Drawing.SystemColors.Control
        Me.MyButton_ShutDownEnable.Corners.All = CType(6, Short)
        Me.MyButton_ShutDownEnable.Corners.LowerLeft = CType(6, Short)
        Me.MyButton_ShutDownEnable.Corners.LowerRight = CType(6, Short)
        Me.MyButton_ShutDownEnable.Corners.UpperLeft = CType(6, Short)
        Me.MyButton_ShutDownEnable.Corners.UpperRight = CType(6, Short)
        Me.MyButton_ShutDownEnable.DimFactorOver = 30
        Me.MyButton_ShutDownEnable.FillType = Theremino_Helper.MyButton.eFillType.LinearVertical
        Me.MyButton_ShutDownEnable.FillTypeChecked = Theremino_Helper.MyButton.eFillType.GradientPath
        Me.MyButton_ShutDownEnable.FocalPoints.CenterPtX = 0.2409639!
        Me.MyButton_ShutDownEnable.FocalPoints.CenterPtY = 0.4571429!
        Me.MyButton_ShutDownEnable.FocalPoints.FocusPtX = 0!
        Me.MyButton_ShutDownEnable.FocalPoints.FocusPtY = 0!
        Me.MyButton_ShutDownEnable.FocalPointsChecked.CenterPtX = 0.5!
        Me.MyButton_ShutDownEnable.FocalPointsChecked.CenterPtY = 0.5!
        Me.MyButton_ShutDownEnable.FocalPointsChecked.FocusPtX = 0!
        Me.MyButton_ShutDownEnable.FocalPointsChecked.FocusPtY = 0!
        DesignerRectTracker4.IsActive = False
        DesignerRectTracker4.TrackerRectangle = CType(resources.GetObject("DesignerRectTracker4.TrackerRectangle"), System.Drawing.RectangleF)
        Me.MyButton_ShutDownEnable.FocusPtTracker = DesignerRectTracker4
        Me.MyButton_ShutDownEnable.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MyButton_ShutDownEnable.Image = Nothing
        Me.MyButton_ShutDownEnable.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.MyButton_ShutDownEnable.ImageIndex = 0
        Me.MyButton_ShutDownEnable.ImageSize = New System.Drawing.Size(16, 16)
        Me.MyButton_ShutDownEnable.Location = New System.Drawing.Point(10, 21)
        Me.MyButton_ShutDownEnable.Name = "MyButton_ShutDownEnable"
        Me.MyButton_ShutDownEnable.Shape = Theremino_Helper.MyButton.eShape.Rectangle
        Me.MyButton_ShutDownEnable.SideImage = CType(resources.GetObject("MyButton_ShutDownEnable.SideImage"), System.Drawing.Image)
        Me.MyButton_ShutDownEnable.SideImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.MyButton_ShutDownEnable.SideImageSize = New System.Drawing.Size(32, 32)
        Me.MyButton_ShutDownEnable.Size = New System.Drawing.Size(88, 29)
        Me.MyButton_ShutDownEnable.TabIndex = 79
        Me.MyButton_ShutDownEnable.Text = "  Enable"
        Me.MyButton_ShutDownEnable.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.MyButton_ShutDownEnable.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.MyButton_ShutDownEnable.TextMargin = New System.Windows.Forms.Padding(0)
        Me.MyButton_ShutDownEnable.TextShadow = System.Drawing.Color.Transparent
        '
        'ToolTip1
        '
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.GroupBox1.Controls.Add(Me.PictureBox1)
        Me.GroupBox1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(206, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(132, 57)
        Me.GroupBox1.TabIndex = 151
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "CPU Usage"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.AliceBlue
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox1.Location = New System.Drawing.Point(10, 23)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(114, 24)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.GroupBox2.Controls.Add(Me.txt_SlotCursorY)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.txt_SlotCursorX)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(343, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(120, 57)
        Me.GroupBox2.TabIndex = 152
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Cursor slots"
        '
        'txt_SlotCursorY
        '
        Me.txt_SlotCursorY.ArrowsIncrement = 1
        Me.txt_SlotCursorY.BackColor = System.Drawing.Color.MintCream
        Me.txt_SlotCursorY.BackColor_Over = System.Drawing.Color.Moccasin
        Me.txt_SlotCursorY.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt_SlotCursorY.DimFactorGray = -65
        Me.txt_SlotCursorY.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_SlotCursorY.ForeColor = System.Drawing.Color.Black
        Me.txt_SlotCursorY.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.txt_SlotCursorY.Location = New System.Drawing.Point(78, 29)
        Me.txt_SlotCursorY.MaxValue = 999
        Me.txt_SlotCursorY.MinValue = -1
        Me.txt_SlotCursorY.Name = "txt_SlotCursorY"
        Me.txt_SlotCursorY.NumericValue = -1
        Me.txt_SlotCursorY.NumericValueInteger = -1
        Me.txt_SlotCursorY.RectangleColor = System.Drawing.Color.PowderBlue
        Me.txt_SlotCursorY.RectangleStyle = System.Windows.Forms.ButtonBorderStyle.Dashed
        Me.txt_SlotCursorY.RoundingStep = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_SlotCursorY.ShadowColor = System.Drawing.Color.LightGray
        Me.txt_SlotCursorY.Size = New System.Drawing.Size(34, 16)
        Me.txt_SlotCursorY.TabIndex = 131
        Me.txt_SlotCursorY.Text = "-1"
        Me.txt_SlotCursorY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(63, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(14, 13)
        Me.Label1.TabIndex = 132
        Me.Label1.Text = "Y"
        '
        'txt_SlotCursorX
        '
        Me.txt_SlotCursorX.ArrowsIncrement = 1
        Me.txt_SlotCursorX.BackColor = System.Drawing.Color.MintCream
        Me.txt_SlotCursorX.BackColor_Over = System.Drawing.Color.Moccasin
        Me.txt_SlotCursorX.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt_SlotCursorX.DimFactorGray = -65
        Me.txt_SlotCursorX.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_SlotCursorX.ForeColor = System.Drawing.Color.Black
        Me.txt_SlotCursorX.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.txt_SlotCursorX.Location = New System.Drawing.Point(23, 29)
        Me.txt_SlotCursorX.MaxValue = 999
        Me.txt_SlotCursorX.MinValue = -1
        Me.txt_SlotCursorX.Name = "txt_SlotCursorX"
        Me.txt_SlotCursorX.NumericValue = -1
        Me.txt_SlotCursorX.NumericValueInteger = -1
        Me.txt_SlotCursorX.RectangleColor = System.Drawing.Color.PowderBlue
        Me.txt_SlotCursorX.RectangleStyle = System.Windows.Forms.ButtonBorderStyle.Dashed
        Me.txt_SlotCursorX.RoundingStep = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_SlotCursorX.ShadowColor = System.Drawing.Color.LightGray
        Me.txt_SlotCursorX.Size = New System.Drawing.Size(34, 16)
        Me.txt_SlotCursorX.TabIndex = 129
        Me.txt_SlotCursorX.Text = "-1"
        Me.txt_SlotCursorX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(8, 31)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(14, 13)
        Me.Label7.TabIndex = 130
        Me.Label7.Text = "X"
        '
        'Timer_60Hz
        '
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.GroupBox3.Controls.Add(Me.Label_Code)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.txt_BarCode)
        Me.GroupBox3.Controls.Add(Me.txt_SlotBarcode)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(469, 6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(290, 57)
        Me.GroupBox3.TabIndex = 153
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Barcode reader"
        '
        'Label_Code
        '
        Me.Label_Code.BackColor = System.Drawing.Color.MintCream
        Me.Label_Code.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Code.Location = New System.Drawing.Point(148, 29)
        Me.Label_Code.Name = "Label_Code"
        Me.Label_Code.Size = New System.Drawing.Size(132, 19)
        Me.Label_Code.TabIndex = 135
        Me.Label_Code.Text = "9999999 999999"
        Me.Label_Code.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(113, 31)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(36, 15)
        Me.Label3.TabIndex = 134
        Me.Label3.Text = "Code"
        '
        'txt_BarCode
        '
        Me.txt_BarCode.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_BarCode.Location = New System.Drawing.Point(12, 22)
        Me.txt_BarCode.MaxLength = 99
        Me.txt_BarCode.Multiline = True
        Me.txt_BarCode.Name = "txt_BarCode"
        Me.txt_BarCode.Size = New System.Drawing.Size(28, 28)
        Me.txt_BarCode.TabIndex = 133
        Me.txt_BarCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txt_BarCode.WordWrap = False
        '
        'txt_SlotBarcode
        '
        Me.txt_SlotBarcode.ArrowsIncrement = 1
        Me.txt_SlotBarcode.BackColor = System.Drawing.Color.MintCream
        Me.txt_SlotBarcode.BackColor_Over = System.Drawing.Color.Moccasin
        Me.txt_SlotBarcode.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt_SlotBarcode.DimFactorGray = -65
        Me.txt_SlotBarcode.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_SlotBarcode.ForeColor = System.Drawing.Color.Black
        Me.txt_SlotBarcode.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.txt_SlotBarcode.Location = New System.Drawing.Point(75, 29)
        Me.txt_SlotBarcode.MaxValue = 999
        Me.txt_SlotBarcode.MinValue = -1
        Me.txt_SlotBarcode.Name = "txt_SlotBarcode"
        Me.txt_SlotBarcode.NumericValue = -1
        Me.txt_SlotBarcode.NumericValueInteger = -1
        Me.txt_SlotBarcode.RectangleColor = System.Drawing.Color.PowderBlue
        Me.txt_SlotBarcode.RectangleStyle = System.Windows.Forms.ButtonBorderStyle.Dashed
        Me.txt_SlotBarcode.RoundingStep = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt_SlotBarcode.ShadowColor = System.Drawing.Color.LightGray
        Me.txt_SlotBarcode.Size = New System.Drawing.Size(34, 16)
        Me.txt_SlotBarcode.TabIndex = 131
        Me.txt_SlotBarcode.Text = "-1"
        Me.txt_SlotBarcode.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(47, 31)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 13)
        Me.Label2.TabIndex = 132
        Me.Label2.Text = "Slot"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(764, 68)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox_ShutDown)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(17, 22)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.Opacity = 0
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Theremino Helper"
        Me.GroupBox_ShutDown.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
