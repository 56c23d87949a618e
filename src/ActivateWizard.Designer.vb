<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ActivateWizard
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ActivateWizard))
        Me.OptionsPage = New System.Windows.Forms.Panel
        Me.OptionsPage_Title = New System.Windows.Forms.Label
        Me.OptionsPage_Text1 = New System.Windows.Forms.TextBox
        Me.OptionsPage_Text2 = New System.Windows.Forms.TextBox
        Me.OptionsPage_Text3 = New System.Windows.Forms.TextBox
        Me.OptionsPage_Text4 = New System.Windows.Forms.TextBox
        Me.OptionsPage_Link = New System.Windows.Forms.LinkLabel
        Me.OptionsPage_WebOption = New System.Windows.Forms.RadioButton
        Me.OptionsPage_NoWebOption = New System.Windows.Forms.RadioButton
        Me.OptionsPage_ActivateOption = New System.Windows.Forms.RadioButton
        Me.OptionsPage_CancelButton = New System.Windows.Forms.Button
        Me.OptionsPage_NextButton = New System.Windows.Forms.Button
        Me.WebPage = New System.Windows.Forms.Panel
        Me.WebPage_Title = New System.Windows.Forms.Label
        Me.WebPage_Text1 = New System.Windows.Forms.TextBox
        Me.WebPage_Text2 = New System.Windows.Forms.TextBox
        Me.WebPage_Link = New System.Windows.Forms.LinkLabel
        Me.WebPage_NextButton = New System.Windows.Forms.Button
        Me.WebPage_BackButton = New System.Windows.Forms.Button
        Me.WebPage_CancelButton = New System.Windows.Forms.Button
        Me.NoWebPage = New System.Windows.Forms.Panel
        Me.NoWebPage_Title = New System.Windows.Forms.Label
        Me.NoWebPage_Text1 = New System.Windows.Forms.TextBox
        Me.NoWebPage_Text2 = New System.Windows.Forms.TextBox
        Me.NoWebPage_Text3 = New System.Windows.Forms.TextBox
        Me.NoWebPage_Text4 = New System.Windows.Forms.TextBox
        Me.NoWebPage_Link = New System.Windows.Forms.TextBox
        Me.NoWebPage_Text5 = New System.Windows.Forms.TextBox
        Me.NoWebPage_InstallationID = New System.Windows.Forms.TextBox
        Me.NoWebPage_SaveButton = New System.Windows.Forms.Button
        Me.NoWebPage_CancelButton = New System.Windows.Forms.Button
        Me.NoWebPage_BackButton = New System.Windows.Forms.Button
        Me.NoWebPage_NextButton = New System.Windows.Forms.Button
        Me.ActivatePage = New System.Windows.Forms.Panel
        Me.ActivatePage_Title = New System.Windows.Forms.Label
        Me.ActivatePage_Text1 = New System.Windows.Forms.TextBox
        Me.ActivatePage_Text2 = New System.Windows.Forms.TextBox
        Me.ActivatePage_Text3 = New System.Windows.Forms.TextBox
        Me.ActivatePage_Text4 = New System.Windows.Forms.TextBox
        Me.ActivatePage_FieldA = New System.Windows.Forms.TextBox
        Me.ActivatePage_DashAB = New System.Windows.Forms.Label
        Me.ActivatePage_FieldB = New System.Windows.Forms.TextBox
        Me.ActivatePage_DashBC = New System.Windows.Forms.Label
        Me.ActivatePage_FieldC = New System.Windows.Forms.TextBox
        Me.ActivatePage_DashCD = New System.Windows.Forms.Label
        Me.ActivatePage_FieldD = New System.Windows.Forms.TextBox
        Me.ActivatePage_DashDE = New System.Windows.Forms.Label
        Me.ActivatePage_FieldE = New System.Windows.Forms.TextBox
        Me.ActivatePage_FieldF = New System.Windows.Forms.TextBox
        Me.ActivatePage_DashFG = New System.Windows.Forms.Label
        Me.ActivatePage_FieldG = New System.Windows.Forms.TextBox
        Me.ActivatePage_DashGH = New System.Windows.Forms.Label
        Me.ActivatePage_FieldH = New System.Windows.Forms.TextBox
        Me.ActivatePage_DashHI = New System.Windows.Forms.Label
        Me.ActivatePage_FieldI = New System.Windows.Forms.TextBox
        Me.ActivatePage_DashIJ = New System.Windows.Forms.Label
        Me.ActivatePage_FieldJ = New System.Windows.Forms.TextBox
        Me.ActivatePage_SaveButton = New System.Windows.Forms.Button
        Me.ActivatePage_CancelButton = New System.Windows.Forms.Button
        Me.ActivatePage_BackButton = New System.Windows.Forms.Button
        Me.ActivatePage_ActivateButton = New System.Windows.Forms.Button
        Me.SaveFileDialog = New System.Windows.Forms.SaveFileDialog
        Me.OptionsPage.SuspendLayout()
        Me.WebPage.SuspendLayout()
        Me.NoWebPage.SuspendLayout()
        Me.ActivatePage.SuspendLayout()
        Me.SuspendLayout()
        '
        'OptionsPage
        '
        Me.OptionsPage.Controls.Add(Me.OptionsPage_Title)
        Me.OptionsPage.Controls.Add(Me.OptionsPage_Text1)
        Me.OptionsPage.Controls.Add(Me.OptionsPage_Text2)
        Me.OptionsPage.Controls.Add(Me.OptionsPage_Text3)
        Me.OptionsPage.Controls.Add(Me.OptionsPage_Text4)
        Me.OptionsPage.Controls.Add(Me.OptionsPage_Link)
        Me.OptionsPage.Controls.Add(Me.OptionsPage_WebOption)
        Me.OptionsPage.Controls.Add(Me.OptionsPage_NoWebOption)
        Me.OptionsPage.Controls.Add(Me.OptionsPage_ActivateOption)
        Me.OptionsPage.Controls.Add(Me.OptionsPage_CancelButton)
        Me.OptionsPage.Controls.Add(Me.OptionsPage_NextButton)
        resources.ApplyResources(Me.OptionsPage, "OptionsPage")
        Me.OptionsPage.Name = "OptionsPage"
        '
        'OptionsPage_Title
        '
        resources.ApplyResources(Me.OptionsPage_Title, "OptionsPage_Title")
        Me.OptionsPage_Title.Name = "OptionsPage_Title"
        '
        'OptionsPage_Text1
        '
        Me.OptionsPage_Text1.BackColor = System.Drawing.SystemColors.Control
        Me.OptionsPage_Text1.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.OptionsPage_Text1, "OptionsPage_Text1")
        Me.OptionsPage_Text1.Name = "OptionsPage_Text1"
        Me.OptionsPage_Text1.ReadOnly = True
        Me.OptionsPage_Text1.TabStop = False
        '
        'OptionsPage_Text2
        '
        Me.OptionsPage_Text2.BackColor = System.Drawing.SystemColors.Control
        Me.OptionsPage_Text2.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.OptionsPage_Text2, "OptionsPage_Text2")
        Me.OptionsPage_Text2.Name = "OptionsPage_Text2"
        Me.OptionsPage_Text2.ReadOnly = True
        Me.OptionsPage_Text2.TabStop = False
        '
        'OptionsPage_Text3
        '
        Me.OptionsPage_Text3.BackColor = System.Drawing.SystemColors.Control
        Me.OptionsPage_Text3.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.OptionsPage_Text3, "OptionsPage_Text3")
        Me.OptionsPage_Text3.Name = "OptionsPage_Text3"
        Me.OptionsPage_Text3.ReadOnly = True
        Me.OptionsPage_Text3.TabStop = False
        '
        'OptionsPage_Text4
        '
        Me.OptionsPage_Text4.BackColor = System.Drawing.SystemColors.Control
        Me.OptionsPage_Text4.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.OptionsPage_Text4, "OptionsPage_Text4")
        Me.OptionsPage_Text4.Name = "OptionsPage_Text4"
        Me.OptionsPage_Text4.ReadOnly = True
        Me.OptionsPage_Text4.TabStop = False
        '
        'OptionsPage_Link
        '
        resources.ApplyResources(Me.OptionsPage_Link, "OptionsPage_Link")
        Me.OptionsPage_Link.Name = "OptionsPage_Link"
        Me.OptionsPage_Link.TabStop = True
        '
        'OptionsPage_WebOption
        '
        resources.ApplyResources(Me.OptionsPage_WebOption, "OptionsPage_WebOption")
        Me.OptionsPage_WebOption.Checked = True
        Me.OptionsPage_WebOption.Name = "OptionsPage_WebOption"
        Me.OptionsPage_WebOption.TabStop = True
        Me.OptionsPage_WebOption.UseVisualStyleBackColor = True
        '
        'OptionsPage_NoWebOption
        '
        resources.ApplyResources(Me.OptionsPage_NoWebOption, "OptionsPage_NoWebOption")
        Me.OptionsPage_NoWebOption.Name = "OptionsPage_NoWebOption"
        Me.OptionsPage_NoWebOption.UseVisualStyleBackColor = True
        '
        'OptionsPage_ActivateOption
        '
        resources.ApplyResources(Me.OptionsPage_ActivateOption, "OptionsPage_ActivateOption")
        Me.OptionsPage_ActivateOption.Name = "OptionsPage_ActivateOption"
        Me.OptionsPage_ActivateOption.UseVisualStyleBackColor = True
        '
        'OptionsPage_CancelButton
        '
        resources.ApplyResources(Me.OptionsPage_CancelButton, "OptionsPage_CancelButton")
        Me.OptionsPage_CancelButton.Name = "OptionsPage_CancelButton"
        Me.OptionsPage_CancelButton.UseVisualStyleBackColor = True
        '
        'OptionsPage_NextButton
        '
        resources.ApplyResources(Me.OptionsPage_NextButton, "OptionsPage_NextButton")
        Me.OptionsPage_NextButton.Name = "OptionsPage_NextButton"
        Me.OptionsPage_NextButton.UseVisualStyleBackColor = True
        '
        'WebPage
        '
        Me.WebPage.Controls.Add(Me.WebPage_Title)
        Me.WebPage.Controls.Add(Me.WebPage_Text1)
        Me.WebPage.Controls.Add(Me.WebPage_Text2)
        Me.WebPage.Controls.Add(Me.WebPage_Link)
        Me.WebPage.Controls.Add(Me.WebPage_NextButton)
        Me.WebPage.Controls.Add(Me.WebPage_BackButton)
        Me.WebPage.Controls.Add(Me.WebPage_CancelButton)
        resources.ApplyResources(Me.WebPage, "WebPage")
        Me.WebPage.Name = "WebPage"
        '
        'WebPage_Title
        '
        resources.ApplyResources(Me.WebPage_Title, "WebPage_Title")
        Me.WebPage_Title.Name = "WebPage_Title"
        '
        'WebPage_Text1
        '
        Me.WebPage_Text1.BackColor = System.Drawing.SystemColors.Control
        Me.WebPage_Text1.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.WebPage_Text1, "WebPage_Text1")
        Me.WebPage_Text1.Name = "WebPage_Text1"
        Me.WebPage_Text1.TabStop = False
        '
        'WebPage_Text2
        '
        Me.WebPage_Text2.BackColor = System.Drawing.SystemColors.Control
        Me.WebPage_Text2.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.WebPage_Text2, "WebPage_Text2")
        Me.WebPage_Text2.Name = "WebPage_Text2"
        Me.WebPage_Text2.TabStop = False
        '
        'WebPage_Link
        '
        resources.ApplyResources(Me.WebPage_Link, "WebPage_Link")
        Me.WebPage_Link.Name = "WebPage_Link"
        Me.WebPage_Link.TabStop = True
        '
        'WebPage_NextButton
        '
        resources.ApplyResources(Me.WebPage_NextButton, "WebPage_NextButton")
        Me.WebPage_NextButton.Name = "WebPage_NextButton"
        Me.WebPage_NextButton.UseVisualStyleBackColor = True
        '
        'WebPage_BackButton
        '
        resources.ApplyResources(Me.WebPage_BackButton, "WebPage_BackButton")
        Me.WebPage_BackButton.Name = "WebPage_BackButton"
        Me.WebPage_BackButton.UseVisualStyleBackColor = True
        '
        'WebPage_CancelButton
        '
        resources.ApplyResources(Me.WebPage_CancelButton, "WebPage_CancelButton")
        Me.WebPage_CancelButton.Name = "WebPage_CancelButton"
        Me.WebPage_CancelButton.UseVisualStyleBackColor = True
        '
        'NoWebPage
        '
        Me.NoWebPage.Controls.Add(Me.NoWebPage_Title)
        Me.NoWebPage.Controls.Add(Me.NoWebPage_Text1)
        Me.NoWebPage.Controls.Add(Me.NoWebPage_Text2)
        Me.NoWebPage.Controls.Add(Me.NoWebPage_Text3)
        Me.NoWebPage.Controls.Add(Me.NoWebPage_Text4)
        Me.NoWebPage.Controls.Add(Me.NoWebPage_Link)
        Me.NoWebPage.Controls.Add(Me.NoWebPage_Text5)
        Me.NoWebPage.Controls.Add(Me.NoWebPage_InstallationID)
        Me.NoWebPage.Controls.Add(Me.NoWebPage_SaveButton)
        Me.NoWebPage.Controls.Add(Me.NoWebPage_CancelButton)
        Me.NoWebPage.Controls.Add(Me.NoWebPage_BackButton)
        Me.NoWebPage.Controls.Add(Me.NoWebPage_NextButton)
        resources.ApplyResources(Me.NoWebPage, "NoWebPage")
        Me.NoWebPage.Name = "NoWebPage"
        '
        'NoWebPage_Title
        '
        resources.ApplyResources(Me.NoWebPage_Title, "NoWebPage_Title")
        Me.NoWebPage_Title.Name = "NoWebPage_Title"
        '
        'NoWebPage_Text1
        '
        Me.NoWebPage_Text1.BackColor = System.Drawing.SystemColors.Control
        Me.NoWebPage_Text1.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.NoWebPage_Text1, "NoWebPage_Text1")
        Me.NoWebPage_Text1.Name = "NoWebPage_Text1"
        Me.NoWebPage_Text1.TabStop = False
        '
        'NoWebPage_Text2
        '
        Me.NoWebPage_Text2.BackColor = System.Drawing.SystemColors.Control
        Me.NoWebPage_Text2.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.NoWebPage_Text2, "NoWebPage_Text2")
        Me.NoWebPage_Text2.Name = "NoWebPage_Text2"
        Me.NoWebPage_Text2.TabStop = False
        '
        'NoWebPage_Text3
        '
        Me.NoWebPage_Text3.BackColor = System.Drawing.SystemColors.Control
        Me.NoWebPage_Text3.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.NoWebPage_Text3, "NoWebPage_Text3")
        Me.NoWebPage_Text3.Name = "NoWebPage_Text3"
        Me.NoWebPage_Text3.TabStop = False
        '
        'NoWebPage_Text4
        '
        Me.NoWebPage_Text4.BackColor = System.Drawing.SystemColors.Control
        Me.NoWebPage_Text4.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.NoWebPage_Text4, "NoWebPage_Text4")
        Me.NoWebPage_Text4.Name = "NoWebPage_Text4"
        Me.NoWebPage_Text4.TabStop = False
        '
        'NoWebPage_Link
        '
        Me.NoWebPage_Link.BackColor = System.Drawing.SystemColors.Control
        Me.NoWebPage_Link.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.NoWebPage_Link, "NoWebPage_Link")
        Me.NoWebPage_Link.Name = "NoWebPage_Link"
        Me.NoWebPage_Link.TabStop = False
        '
        'NoWebPage_Text5
        '
        Me.NoWebPage_Text5.BackColor = System.Drawing.SystemColors.Control
        Me.NoWebPage_Text5.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.NoWebPage_Text5, "NoWebPage_Text5")
        Me.NoWebPage_Text5.Name = "NoWebPage_Text5"
        Me.NoWebPage_Text5.TabStop = False
        '
        'NoWebPage_InstallationID
        '
        Me.NoWebPage_InstallationID.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.NoWebPage_InstallationID, "NoWebPage_InstallationID")
        Me.NoWebPage_InstallationID.Name = "NoWebPage_InstallationID"
        '
        'NoWebPage_SaveButton
        '
        resources.ApplyResources(Me.NoWebPage_SaveButton, "NoWebPage_SaveButton")
        Me.NoWebPage_SaveButton.Name = "NoWebPage_SaveButton"
        Me.NoWebPage_SaveButton.UseVisualStyleBackColor = True
        '
        'NoWebPage_CancelButton
        '
        resources.ApplyResources(Me.NoWebPage_CancelButton, "NoWebPage_CancelButton")
        Me.NoWebPage_CancelButton.Name = "NoWebPage_CancelButton"
        Me.NoWebPage_CancelButton.UseVisualStyleBackColor = True
        '
        'NoWebPage_BackButton
        '
        resources.ApplyResources(Me.NoWebPage_BackButton, "NoWebPage_BackButton")
        Me.NoWebPage_BackButton.Name = "NoWebPage_BackButton"
        Me.NoWebPage_BackButton.UseVisualStyleBackColor = True
        '
        'NoWebPage_NextButton
        '
        resources.ApplyResources(Me.NoWebPage_NextButton, "NoWebPage_NextButton")
        Me.NoWebPage_NextButton.Name = "NoWebPage_NextButton"
        Me.NoWebPage_NextButton.UseVisualStyleBackColor = True
        '
        'ActivatePage
        '
        Me.ActivatePage.Controls.Add(Me.ActivatePage_Title)
        Me.ActivatePage.Controls.Add(Me.ActivatePage_Text1)
        Me.ActivatePage.Controls.Add(Me.ActivatePage_Text2)
        Me.ActivatePage.Controls.Add(Me.ActivatePage_Text3)
        Me.ActivatePage.Controls.Add(Me.ActivatePage_Text4)
        Me.ActivatePage.Controls.Add(Me.ActivatePage_FieldA)
        Me.ActivatePage.Controls.Add(Me.ActivatePage_DashAB)
        Me.ActivatePage.Controls.Add(Me.ActivatePage_FieldB)
        Me.ActivatePage.Controls.Add(Me.ActivatePage_DashBC)
        Me.ActivatePage.Controls.Add(Me.ActivatePage_FieldC)
        Me.ActivatePage.Controls.Add(Me.ActivatePage_DashCD)
        Me.ActivatePage.Controls.Add(Me.ActivatePage_FieldD)
        Me.ActivatePage.Controls.Add(Me.ActivatePage_DashDE)
        Me.ActivatePage.Controls.Add(Me.ActivatePage_FieldE)
        Me.ActivatePage.Controls.Add(Me.ActivatePage_FieldF)
        Me.ActivatePage.Controls.Add(Me.ActivatePage_DashFG)
        Me.ActivatePage.Controls.Add(Me.ActivatePage_FieldG)
        Me.ActivatePage.Controls.Add(Me.ActivatePage_DashGH)
        Me.ActivatePage.Controls.Add(Me.ActivatePage_FieldH)
        Me.ActivatePage.Controls.Add(Me.ActivatePage_DashHI)
        Me.ActivatePage.Controls.Add(Me.ActivatePage_FieldI)
        Me.ActivatePage.Controls.Add(Me.ActivatePage_DashIJ)
        Me.ActivatePage.Controls.Add(Me.ActivatePage_FieldJ)
        Me.ActivatePage.Controls.Add(Me.ActivatePage_SaveButton)
        Me.ActivatePage.Controls.Add(Me.ActivatePage_CancelButton)
        Me.ActivatePage.Controls.Add(Me.ActivatePage_BackButton)
        Me.ActivatePage.Controls.Add(Me.ActivatePage_ActivateButton)
        resources.ApplyResources(Me.ActivatePage, "ActivatePage")
        Me.ActivatePage.Name = "ActivatePage"
        '
        'ActivatePage_Title
        '
        resources.ApplyResources(Me.ActivatePage_Title, "ActivatePage_Title")
        Me.ActivatePage_Title.Name = "ActivatePage_Title"
        '
        'ActivatePage_Text1
        '
        Me.ActivatePage_Text1.BackColor = System.Drawing.SystemColors.Control
        Me.ActivatePage_Text1.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.ActivatePage_Text1, "ActivatePage_Text1")
        Me.ActivatePage_Text1.Name = "ActivatePage_Text1"
        Me.ActivatePage_Text1.TabStop = False
        '
        'ActivatePage_Text2
        '
        Me.ActivatePage_Text2.BackColor = System.Drawing.SystemColors.Control
        Me.ActivatePage_Text2.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.ActivatePage_Text2, "ActivatePage_Text2")
        Me.ActivatePage_Text2.Name = "ActivatePage_Text2"
        Me.ActivatePage_Text2.TabStop = False
        '
        'ActivatePage_Text3
        '
        Me.ActivatePage_Text3.BackColor = System.Drawing.SystemColors.Control
        Me.ActivatePage_Text3.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.ActivatePage_Text3, "ActivatePage_Text3")
        Me.ActivatePage_Text3.Name = "ActivatePage_Text3"
        Me.ActivatePage_Text3.TabStop = False
        '
        'ActivatePage_Text4
        '
        Me.ActivatePage_Text4.BackColor = System.Drawing.SystemColors.Control
        Me.ActivatePage_Text4.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.ActivatePage_Text4, "ActivatePage_Text4")
        Me.ActivatePage_Text4.Name = "ActivatePage_Text4"
        Me.ActivatePage_Text4.TabStop = False
        '
        'ActivatePage_FieldA
        '
        Me.ActivatePage_FieldA.AllowDrop = True
        resources.ApplyResources(Me.ActivatePage_FieldA, "ActivatePage_FieldA")
        Me.ActivatePage_FieldA.Name = "ActivatePage_FieldA"
        '
        'ActivatePage_DashAB
        '
        resources.ApplyResources(Me.ActivatePage_DashAB, "ActivatePage_DashAB")
        Me.ActivatePage_DashAB.Name = "ActivatePage_DashAB"
        '
        'ActivatePage_FieldB
        '
        Me.ActivatePage_FieldB.AllowDrop = True
        resources.ApplyResources(Me.ActivatePage_FieldB, "ActivatePage_FieldB")
        Me.ActivatePage_FieldB.Name = "ActivatePage_FieldB"
        '
        'ActivatePage_DashBC
        '
        resources.ApplyResources(Me.ActivatePage_DashBC, "ActivatePage_DashBC")
        Me.ActivatePage_DashBC.Name = "ActivatePage_DashBC"
        '
        'ActivatePage_FieldC
        '
        Me.ActivatePage_FieldC.AllowDrop = True
        resources.ApplyResources(Me.ActivatePage_FieldC, "ActivatePage_FieldC")
        Me.ActivatePage_FieldC.Name = "ActivatePage_FieldC"
        '
        'ActivatePage_DashCD
        '
        resources.ApplyResources(Me.ActivatePage_DashCD, "ActivatePage_DashCD")
        Me.ActivatePage_DashCD.Name = "ActivatePage_DashCD"
        '
        'ActivatePage_FieldD
        '
        Me.ActivatePage_FieldD.AllowDrop = True
        resources.ApplyResources(Me.ActivatePage_FieldD, "ActivatePage_FieldD")
        Me.ActivatePage_FieldD.Name = "ActivatePage_FieldD"
        '
        'ActivatePage_DashDE
        '
        resources.ApplyResources(Me.ActivatePage_DashDE, "ActivatePage_DashDE")
        Me.ActivatePage_DashDE.Name = "ActivatePage_DashDE"
        '
        'ActivatePage_FieldE
        '
        Me.ActivatePage_FieldE.AllowDrop = True
        resources.ApplyResources(Me.ActivatePage_FieldE, "ActivatePage_FieldE")
        Me.ActivatePage_FieldE.Name = "ActivatePage_FieldE"
        '
        'ActivatePage_FieldF
        '
        Me.ActivatePage_FieldF.AllowDrop = True
        resources.ApplyResources(Me.ActivatePage_FieldF, "ActivatePage_FieldF")
        Me.ActivatePage_FieldF.Name = "ActivatePage_FieldF"
        '
        'ActivatePage_DashFG
        '
        resources.ApplyResources(Me.ActivatePage_DashFG, "ActivatePage_DashFG")
        Me.ActivatePage_DashFG.Name = "ActivatePage_DashFG"
        '
        'ActivatePage_FieldG
        '
        Me.ActivatePage_FieldG.AllowDrop = True
        resources.ApplyResources(Me.ActivatePage_FieldG, "ActivatePage_FieldG")
        Me.ActivatePage_FieldG.Name = "ActivatePage_FieldG"
        '
        'ActivatePage_DashGH
        '
        resources.ApplyResources(Me.ActivatePage_DashGH, "ActivatePage_DashGH")
        Me.ActivatePage_DashGH.Name = "ActivatePage_DashGH"
        '
        'ActivatePage_FieldH
        '
        Me.ActivatePage_FieldH.AllowDrop = True
        resources.ApplyResources(Me.ActivatePage_FieldH, "ActivatePage_FieldH")
        Me.ActivatePage_FieldH.Name = "ActivatePage_FieldH"
        '
        'ActivatePage_DashHI
        '
        resources.ApplyResources(Me.ActivatePage_DashHI, "ActivatePage_DashHI")
        Me.ActivatePage_DashHI.Name = "ActivatePage_DashHI"
        '
        'ActivatePage_FieldI
        '
        Me.ActivatePage_FieldI.AllowDrop = True
        resources.ApplyResources(Me.ActivatePage_FieldI, "ActivatePage_FieldI")
        Me.ActivatePage_FieldI.Name = "ActivatePage_FieldI"
        '
        'ActivatePage_DashIJ
        '
        resources.ApplyResources(Me.ActivatePage_DashIJ, "ActivatePage_DashIJ")
        Me.ActivatePage_DashIJ.Name = "ActivatePage_DashIJ"
        '
        'ActivatePage_FieldJ
        '
        Me.ActivatePage_FieldJ.AllowDrop = True
        resources.ApplyResources(Me.ActivatePage_FieldJ, "ActivatePage_FieldJ")
        Me.ActivatePage_FieldJ.Name = "ActivatePage_FieldJ"
        '
        'ActivatePage_SaveButton
        '
        resources.ApplyResources(Me.ActivatePage_SaveButton, "ActivatePage_SaveButton")
        Me.ActivatePage_SaveButton.Name = "ActivatePage_SaveButton"
        Me.ActivatePage_SaveButton.UseVisualStyleBackColor = True
        '
        'ActivatePage_CancelButton
        '
        resources.ApplyResources(Me.ActivatePage_CancelButton, "ActivatePage_CancelButton")
        Me.ActivatePage_CancelButton.Name = "ActivatePage_CancelButton"
        Me.ActivatePage_CancelButton.UseVisualStyleBackColor = True
        '
        'ActivatePage_BackButton
        '
        resources.ApplyResources(Me.ActivatePage_BackButton, "ActivatePage_BackButton")
        Me.ActivatePage_BackButton.Name = "ActivatePage_BackButton"
        Me.ActivatePage_BackButton.UseVisualStyleBackColor = True
        '
        'ActivatePage_ActivateButton
        '
        resources.ApplyResources(Me.ActivatePage_ActivateButton, "ActivatePage_ActivateButton")
        Me.ActivatePage_ActivateButton.Name = "ActivatePage_ActivateButton"
        Me.ActivatePage_ActivateButton.UseVisualStyleBackColor = True
        '
        'ActivateWizard
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ActivatePage)
        Me.Controls.Add(Me.NoWebPage)
        Me.Controls.Add(Me.WebPage)
        Me.Controls.Add(Me.OptionsPage)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ActivateWizard"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.TopMost = True
        Me.OptionsPage.ResumeLayout(False)
        Me.OptionsPage.PerformLayout()
        Me.WebPage.ResumeLayout(False)
        Me.WebPage.PerformLayout()
        Me.NoWebPage.ResumeLayout(False)
        Me.NoWebPage.PerformLayout()
        Me.ActivatePage.ResumeLayout(False)
        Me.ActivatePage.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OptionsPage As System.Windows.Forms.Panel
    Friend WithEvents OptionsPage_Title As System.Windows.Forms.Label
    Friend WithEvents OptionsPage_Text1 As System.Windows.Forms.TextBox
    Friend WithEvents OptionsPage_Text2 As System.Windows.Forms.TextBox
    Friend WithEvents OptionsPage_Text3 As System.Windows.Forms.TextBox
    Friend WithEvents OptionsPage_Link As System.Windows.Forms.LinkLabel
    Friend WithEvents OptionsPage_Text4 As System.Windows.Forms.TextBox
    Friend WithEvents OptionsPage_WebOption As System.Windows.Forms.RadioButton
    Friend WithEvents OptionsPage_NoWebOption As System.Windows.Forms.RadioButton
    Friend WithEvents OptionsPage_ActivateOption As System.Windows.Forms.RadioButton
    Friend WithEvents OptionsPage_CancelButton As System.Windows.Forms.Button
    Friend WithEvents OptionsPage_NextButton As System.Windows.Forms.Button
    Friend WithEvents WebPage As System.Windows.Forms.Panel
    Friend WithEvents WebPage_Title As System.Windows.Forms.Label
    Friend WithEvents WebPage_Text1 As System.Windows.Forms.TextBox
    Friend WithEvents WebPage_Text2 As System.Windows.Forms.TextBox
    Friend WithEvents WebPage_Link As System.Windows.Forms.LinkLabel
    Friend WithEvents WebPage_CancelButton As System.Windows.Forms.Button
    Friend WithEvents WebPage_BackButton As System.Windows.Forms.Button
    Friend WithEvents WebPage_NextButton As System.Windows.Forms.Button
    Friend WithEvents NoWebPage As System.Windows.Forms.Panel
    Friend WithEvents NoWebPage_Title As System.Windows.Forms.Label
    Friend WithEvents NoWebPage_Text1 As System.Windows.Forms.TextBox
    Friend WithEvents NoWebPage_Text2 As System.Windows.Forms.TextBox
    Friend WithEvents NoWebPage_Text3 As System.Windows.Forms.TextBox
    Friend WithEvents NoWebPage_Text4 As System.Windows.Forms.TextBox
    Friend WithEvents NoWebPage_Link As System.Windows.Forms.TextBox
    Friend WithEvents NoWebPage_Text5 As System.Windows.Forms.TextBox
    Friend WithEvents NoWebPage_InstallationID As System.Windows.Forms.TextBox
    Friend WithEvents NoWebPage_SaveButton As System.Windows.Forms.Button
    Friend WithEvents NoWebPage_CancelButton As System.Windows.Forms.Button
    Friend WithEvents NoWebPage_BackButton As System.Windows.Forms.Button
    Friend WithEvents NoWebPage_NextButton As System.Windows.Forms.Button
    Friend WithEvents ActivatePage As System.Windows.Forms.Panel
    Friend WithEvents ActivatePage_Title As System.Windows.Forms.Label
    Friend WithEvents ActivatePage_Text1 As System.Windows.Forms.TextBox
    Friend WithEvents ActivatePage_Text2 As System.Windows.Forms.TextBox
    Friend WithEvents ActivatePage_Text3 As System.Windows.Forms.TextBox
    Friend WithEvents ActivatePage_Text4 As System.Windows.Forms.TextBox
    Friend WithEvents ActivatePage_FieldA As System.Windows.Forms.TextBox
    Friend WithEvents ActivatePage_FieldB As System.Windows.Forms.TextBox
    Friend WithEvents ActivatePage_DashBC As System.Windows.Forms.Label
    Friend WithEvents ActivatePage_FieldC As System.Windows.Forms.TextBox
    Friend WithEvents ActivatePage_DashCD As System.Windows.Forms.Label
    Friend WithEvents ActivatePage_FieldD As System.Windows.Forms.TextBox
    Friend WithEvents ActivatePage_DashDE As System.Windows.Forms.Label
    Friend WithEvents ActivatePage_FieldE As System.Windows.Forms.TextBox
    Friend WithEvents ActivatePage_FieldF As System.Windows.Forms.TextBox
    Friend WithEvents ActivatePage_DashFG As System.Windows.Forms.Label
    Friend WithEvents ActivatePage_FieldG As System.Windows.Forms.TextBox
    Friend WithEvents ActivatePage_DashGH As System.Windows.Forms.Label
    Friend WithEvents ActivatePage_FieldH As System.Windows.Forms.TextBox
    Friend WithEvents ActivatePage_DashHI As System.Windows.Forms.Label
    Friend WithEvents ActivatePage_FieldI As System.Windows.Forms.TextBox
    Friend WithEvents ActivatePage_DashIJ As System.Windows.Forms.Label
    Friend WithEvents ActivatePage_FieldJ As System.Windows.Forms.TextBox
    Friend WithEvents ActivatePage_DashAB As System.Windows.Forms.Label
    Friend WithEvents ActivatePage_SaveButton As System.Windows.Forms.Button
    Friend WithEvents ActivatePage_CancelButton As System.Windows.Forms.Button
    Friend WithEvents ActivatePage_BackButton As System.Windows.Forms.Button
    Friend WithEvents ActivatePage_ActivateButton As System.Windows.Forms.Button
    Friend WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog
End Class
