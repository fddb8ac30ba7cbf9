Imports CorelDRAW
Imports System.Collections.Generic
Imports System.Xml
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.ComponentModel.ToolboxItemAttribute
Imports System.Management
Imports Microsoft.VisualBasic.ControlChars
Imports System.Runtime.InteropServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base Dispose always run, so the window handle and the form's own
        ' resources are released even when disposing the component container throws.
        Try
            ' Components are disposed only on an explicit Dispose. When disposing is False, the
            ' call comes from the finalizer, and the contained objects may already have been
            ' finalized. The Nothing check covers the case where components was never assigned.
            If disposing AndAlso components IsNot Nothing Then
                ' Disposing the container disposes each component that was added to it. Controls
                ' in the form's Controls collection are not released here; the base call below
                ' disposes them along with the form.
                components.Dispose()
            End If
        Finally
            ' The same disposing flag is passed on, so the base class runs its full cleanup on an
            ' explicit Dispose and only releases unmanaged resources when the call comes from the
            ' finalizer.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents means any Handles clause for these controls is attached when the field is
    ''' assigned. Assigning a new control to a field moves its handlers to the new instance. Until
    ''' InitializeComponent runs, every control field is Nothing.
    ''' </summary>
    Friend WithEvents Button1 As System.Windows.Forms.Button
    ''' <summary>
    ''' A Button raises Click for a mouse click and also for the space bar or Enter while it has
    ''' focus. Any handler attached here therefore runs for keyboard use as well as the mouse.
    ''' </summary>
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    ''' <summary>
    ''' ToolMenu_Click lists this button in its Handles clause and maps it to ContextMenuStrip6. The
    ''' Handles list and that dictionary have to name the same buttons. A button in only one of the
    ''' two either opens nothing or makes the lookup throw.
    ''' </summary>
    Friend WithEvents btnUnder As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    ''' <summary>
    ''' A GroupBox is a container. Controls placed inside it are moved, hidden and disabled together
    ''' with it. Setting the group's Enabled to False greys out every child, whatever each child's
    ''' own Enabled value is.
    ''' </summary>
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' NumericUpDown.Value is a Decimal. Minimum defaults to 0, Maximum to 100 and Increment to 1.
    ''' A number typed outside that range is clamped when the control validates its text. Assigning
    ''' an out-of-range Value in code throws ArgumentOutOfRangeException instead.
    ''' </summary>
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' Clicking this button opens ContextMenuStrip3 directly under it, through ToolMenu_Click. No
    ''' other handler for it appears in the code shown.
    ''' </summary>
    Friend WithEvents btnMatrix As System.Windows.Forms.Button
    ''' <summary>
    ''' ToolMenu_Click pairs this button with ContextMenuStrip5, so a click drops that menu down
    ''' from the button's lower edge.
    ''' </summary>
    Friend WithEvents btnSpacing As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    ''' <summary>
    ''' A PictureBox raises Click like a button but is not selectable. It never takes focus, so it
    ''' cannot be activated from the keyboard.
    ''' </summary>
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' SelectedIndex is -1 while nothing is selected. SelectedIndexChanged fires when code assigns
    ''' SelectedIndex, not only when the user picks an item, so handlers run during setup as well.
    ''' </summary>
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents NumericUpDown3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' CheckedChanged fires whenever Checked changes, including assignments made in code. A handler
    ''' cannot tell a user click from a programmatic change by the event alone.
    ''' </summary>
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents btnAutoMatch As System.Windows.Forms.Button
    Friend WithEvents NumericUpDown4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents PictureBox11 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox12 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox13 As System.Windows.Forms.PictureBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents btnFromedge As System.Windows.Forms.Button
    Friend WithEvents NumericUpDown7 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown8 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown9 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown10 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents PictureBox14 As System.Windows.Forms.PictureBox
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents btnCenterline As System.Windows.Forms.Button
    Friend WithEvents NumericUpDown11 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown14 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox8 As System.Windows.Forms.CheckBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown12 As System.Windows.Forms.NumericUpDown
    Friend WithEvents CheckBox9 As System.Windows.Forms.CheckBox
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox11 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox10 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    ''' <summary>
    ''' This field is declared as a NumericUpDown, so code reads its number through the Decimal
    ''' Value property rather than by parsing Text.
    ''' </summary>
    Friend WithEvents TextBox3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents ComboBox6 As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Button21 As System.Windows.Forms.Button
    Friend WithEvents Button22 As System.Windows.Forms.Button
    Friend WithEvents CheckBox12 As System.Windows.Forms.CheckBox
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ActivationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents SameColorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SameSizeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SameNameToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button6 As System.Windows.Forms.Button
    ''' <summary>
    ''' ToolMenu_Click shows this menu below btnMatrix.
    ''' </summary>
    Friend WithEvents ContextMenuStrip3 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MatrixToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MatrixFillFromBitmapToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents NumericUpDown13 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown15 As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' This field is a NumericUpDown as declared, so its number comes from Value and is held to its
    ''' Minimum and Maximum range.
    ''' </summary>
    Friend WithEvents TextBox1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents CheckForUpdatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip4 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MakeHorizontalSpacingEqualToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MakeVerticalSpacingEqualToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Button12 As System.Windows.Forms.Button
    ''' <summary>
    ''' This is the menu ToolMenu_Click drops down under btnSpacing.
    ''' </summary>
    Friend WithEvents ContextMenuStrip5 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents EqualSpacingAlongTheCurveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EqualSpacingAlongASingleSegmentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EqualSpacingAlongEachSegmentsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' ToolMenu_Click opens this menu under btnUnder.
    ''' </summary>
    Friend WithEvents ContextMenuStrip6 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents SelectUnderTheShapeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectUnderTheOutlineToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents Button23 As System.Windows.Forms.Button
    Friend WithEvents Button24 As System.Windows.Forms.Button
    Friend WithEvents Button25 As System.Windows.Forms.Button
    Friend WithEvents Button26 As System.Windows.Forms.Button
    Friend WithEvents Button27 As System.Windows.Forms.Button
    Friend WithEvents Button28 As System.Windows.Forms.Button
    Friend WithEvents Button29 As System.Windows.Forms.Button
    Friend WithEvents Button30 As System.Windows.Forms.Button
    Friend WithEvents CheckBox17 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox18 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox13 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown17 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown16 As System.Windows.Forms.NumericUpDown
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    ''' <summary>
    ''' Radio buttons that share the same parent container clear one another automatically. Which
    ''' buttons form a group depends only on the parent each is added to, not on their names.
    ''' </summary>
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox16 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox15 As System.Windows.Forms.PictureBox
    Friend WithEvents CheckBox19 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox16 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox15 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox14 As System.Windows.Forms.CheckBox
    Friend WithEvents Button36 As System.Windows.Forms.Button
    Friend WithEvents Button35 As System.Windows.Forms.Button
    Friend WithEvents Button34 As System.Windows.Forms.Button
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents NumericUpDown18 As System.Windows.Forms.NumericUpDown
    Friend WithEvents PictureBox17 As System.Windows.Forms.PictureBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown19 As System.Windows.Forms.NumericUpDown
    Friend WithEvents PictureBox18 As System.Windows.Forms.PictureBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents CheckBox22 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox21 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox20 As System.Windows.Forms.CheckBox
    Friend WithEvents Button40 As System.Windows.Forms.Button
    Friend WithEvents Button37 As System.Windows.Forms.Button
    Friend WithEvents Button38 As System.Windows.Forms.Button
    Friend WithEvents Button39 As System.Windows.Forms.Button
    ''' <summary>
    ''' This button is the fourth key in ToolMenu_Click's dictionary and opens ContextMenuStrip7
    ''' below itself.
    ''' </summary>
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents CheckBox24 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox23 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' This is the menu shown beneath Button16 when that button is clicked.
    ''' </summary>
    Friend WithEvents ContextMenuStrip7 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents BlendFillToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ArcsStyleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SpiralStyleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' When the user moves the selection between radio buttons in one container, CheckedChanged
    ''' fires twice: once on the button turning off and once on the button turning on. A handler
    ''' that acts on every event should check Checked first.
    ''' </summary>
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBox34 As System.Windows.Forms.CheckBox
    Friend WithEvents Button49 As System.Windows.Forms.Button
    Friend WithEvents Button48 As System.Windows.Forms.Button
    Friend WithEvents Button47 As System.Windows.Forms.Button
    Friend WithEvents Button32 As System.Windows.Forms.Button
    Friend WithEvents CheckBox28 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox27 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox26 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox25 As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox19 As System.Windows.Forms.PictureBox
    Friend WithEvents NumericUpDown21 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown20 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents PictureBox20 As System.Windows.Forms.PictureBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Button31 As System.Windows.Forms.Button
    Friend WithEvents Button33 As System.Windows.Forms.Button
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents NumericUpDown25 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown24 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button56 As System.Windows.Forms.Button
    Friend WithEvents Button55 As System.Windows.Forms.Button
    Friend WithEvents Button54 As System.Windows.Forms.Button
    Friend WithEvents Button46 As System.Windows.Forms.Button
    Friend WithEvents PictureBox21 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox22 As System.Windows.Forms.PictureBox
    Friend WithEvents CheckBox41 As System.Windows.Forms.CheckBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents CheckBox40 As System.Windows.Forms.CheckBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents CheckBox39 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox38 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' A FlowLayoutPanel places its children one after another in the order of its Controls
    ''' collection and wraps them by default. Changing that order, or hiding a child, shifts the
    ''' positions of the controls that follow.
    ''' </summary>
    Friend WithEvents pnlTools As System.Windows.Forms.FlowLayoutPanel
    ''' <summary>
    ''' Hiding this GroupBox hides every control inside it. Inside pnlTools, it also closes the gap
    ''' it occupied, so the later panels move up.
    ''' </summary>
    Friend WithEvents grbSpiral As System.Windows.Forms.GroupBox
    Friend WithEvents lblSpiralLed As System.Windows.Forms.Label
    Friend WithEvents nudLedSize As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSpiralGap As System.Windows.Forms.Label
    Friend WithEvents nudSpacing As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkUseRotationCenter As System.Windows.Forms.CheckBox
    Friend WithEvents chkIntersectObject As System.Windows.Forms.CheckBox
    Friend WithEvents chkCopyFill As System.Windows.Forms.CheckBox
    Friend WithEvents chkCurveSpiral As System.Windows.Forms.CheckBox
    Friend WithEvents chkRotateSpiral As System.Windows.Forms.CheckBox
    Friend WithEvents chkSkipSource As System.Windows.Forms.CheckBox
    Friend WithEvents chkSubPaths As System.Windows.Forms.CheckBox
    Friend WithEvents chkKeepIntersection As System.Windows.Forms.CheckBox
    Friend WithEvents ConvertEllipses As System.Windows.Forms.Button
    Friend WithEvents Undo As System.Windows.Forms.Button
    Friend WithEvents LoadSettings As System.Windows.Forms.Button
    Friend WithEvents SaveSettings As System.Windows.Forms.Button
    Friend WithEvents ObjetMultiples As System.Windows.Forms.Button
    Friend WithEvents SpirographeShapeCtl As System.Windows.Forms.Button
    Friend WithEvents grbArcs As System.Windows.Forms.GroupBox
    Friend WithEvents lblArcSpacing As System.Windows.Forms.Label
    Friend WithEvents nudArcSpacing As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblArcGap As System.Windows.Forms.Label
    Friend WithEvents nudArcGap As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkRotationCenter As System.Windows.Forms.CheckBox
    Friend WithEvents chkClickedModule As System.Windows.Forms.CheckBox
    Friend WithEvents chkColourFromOutline As System.Windows.Forms.CheckBox
    Friend WithEvents chkSplitAtCusps As System.Windows.Forms.CheckBox
    Friend WithEvents chkNoOutline As System.Windows.Forms.CheckBox
    Friend WithEvents chkKeepArcs As System.Windows.Forms.CheckBox
    Friend WithEvents btnArcsUndo As System.Windows.Forms.Button
    Friend WithEvents grbMatrix As System.Windows.Forms.GroupBox
    Friend WithEvents chkCustomLed As System.Windows.Forms.CheckBox
    Friend WithEvents chkKeepColor As System.Windows.Forms.CheckBox
    Friend WithEvents chkSampleColor As System.Windows.Forms.CheckBox
    Friend WithEvents chkOptimization As System.Windows.Forms.CheckBox
    Friend WithEvents lblMatrixAngle As System.Windows.Forms.Label
    Friend WithEvents nudAngle As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblMatrixContour As System.Windows.Forms.Label
    Friend WithEvents lblRowSpacing As System.Windows.Forms.Label
    Friend WithEvents nudRowSpacing As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblColumnSpacing As System.Windows.Forms.Label
    Friend WithEvents nudColumnSpacing As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLayout As System.Windows.Forms.Label
    Friend WithEvents cboLayout As System.Windows.Forms.ComboBox
    Friend WithEvents btnUndoMatrix As System.Windows.Forms.Button
    Friend WithEvents grbLaser As System.Windows.Forms.GroupBox
    Friend WithEvents btnLaserSpeed As System.Windows.Forms.Button
    Friend WithEvents cBoxChangeRemoveDifference As System.Windows.Forms.ComboBox
    Friend WithEvents ContextMenuStripLaser As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents SetAllSpeedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetAllSpeedToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetAllSpeedToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetAllSpeedToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Visual Basic identifiers ignore case. A new member spelled SetAllSpeedToolStripMenuItem4
    ''' would clash with this field rather than add a second one.
    ''' </summary>
    Friend WithEvents setAllSpeedToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetSubPathSearchSpeedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GetTextAngleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VersionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Although this field is a NumericUpDown, its Value stays a Decimal within Minimum and
    ''' Maximum. It cannot hold arbitrary text.
    ''' </summary>
    Friend WithEvents LaserspeedTextBox10 As System.Windows.Forms.NumericUpDown
    Friend WithEvents LaserspeedTextBox11 As System.Windows.Forms.NumericUpDown
    Friend WithEvents DecimalLineDistanceTextBox1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents GraviergeschwindigkeitNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents SchnittgeschwindigkeitNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents ZeilenabstandNumericUpDown2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents LaserspeedTextBox102 As System.Windows.Forms.NumericUpDown
    Friend WithEvents LaserspeedTextBox112 As System.Windows.Forms.NumericUpDown
    Friend WithEvents DecimalLineDistanceTextBox11 As System.Windows.Forms.NumericUpDown
    Friend WithEvents LaserspeedTextBox0111 As System.Windows.Forms.NumericUpDown
    Friend WithEvents LaserpowerNumericUpDown6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents LaserspeedTextBox2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents LaserpowerNumericUpDown7 As System.Windows.Forms.NumericUpDown
    Friend WithEvents LaserAngleNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents AllschriftWinkelCorelNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLaser1 As System.Windows.Forms.Label
    Friend WithEvents lblLaser2 As System.Windows.Forms.Label
    Friend WithEvents lblLaser3 As System.Windows.Forms.Label
    Friend WithEvents lblLaser4 As System.Windows.Forms.Label
    Friend WithEvents lblLaser5 As System.Windows.Forms.Label
    Friend WithEvents lblLaser6 As System.Windows.Forms.Label
    Friend WithEvents grbContour As System.Windows.Forms.GroupBox
    Friend WithEvents lblOffset As System.Windows.Forms.Label
    ''' <summary>
    ''' This is a NumericUpDown as declared. Its DecimalPlaces setting controls only how many digits
    ''' are shown. Value keeps whatever Decimal was assigned.
    ''' </summary>
    Friend WithEvents TextBox2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblSpacing As System.Windows.Forms.Label
    Friend WithEvents lblRingGap As System.Windows.Forms.Label
    ''' <summary>
    ''' This is declared as a NumericUpDown, so the up and down arrows step Value by Increment and
    ''' stop at Minimum and Maximum.
    ''' </summary>
    Friend WithEvents SpinButton1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblRings As System.Windows.Forms.Label
    ''' <summary>
    ''' Visual Basic is case-insensitive, so inside this class an unqualified ComboBox names this
    ''' field, not the type. That is why the type is spelled with its full namespace in these
    ''' declarations.
    ''' </summary>
    Friend WithEvents combobox As System.Windows.Forms.ComboBox
    Friend WithEvents modFinal As System.Windows.Forms.CheckBox
    Friend WithEvents modOut As System.Windows.Forms.CheckBox
    Friend WithEvents modClosed As System.Windows.Forms.CheckBox
    Friend WithEvents modSelPoint As System.Windows.Forms.CheckBox
    Friend WithEvents modRoute As System.Windows.Forms.CheckBox
    Friend WithEvents btnGenerar As System.Windows.Forms.Button
    Friend WithEvents btnCancelar As System.Windows.Forms.Button
    Friend WithEvents grbGroups As System.Windows.Forms.GroupBox
    Friend WithEvents grbBlend As System.Windows.Forms.GroupBox
    Friend WithEvents lblBlendStep As System.Windows.Forms.Label
    Friend WithEvents toNumStep As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblBlendRange As System.Windows.Forms.Label
    Friend WithEvents toNumRange As System.Windows.Forms.NumericUpDown
    Friend WithEvents chk_Medien As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Langer As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Farbe As System.Windows.Forms.CheckBox
    Friend WithEvents chk_split As System.Windows.Forms.CheckBox
    Friend WithEvents chk_del As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' rbMulti and rbSel are mutually exclusive only if they share a parent. Checking one in code
    ''' clears the other and raises CheckedChanged on both.
    ''' </summary>
    Friend WithEvents rbMulti As System.Windows.Forms.RadioButton
    Friend WithEvents rbSel As System.Windows.Forms.RadioButton
    Friend WithEvents btnStopen As System.Windows.Forms.Button
    Friend WithEvents btnIni As System.Windows.Forms.Button
    Friend WithEvents grbShapes As System.Windows.Forms.GroupBox
    Friend WithEvents btnUserS As System.Windows.Forms.Button
    Friend WithEvents btnCarrS As System.Windows.Forms.Button
    Friend WithEvents btnLOKS As System.Windows.Forms.Button
    Friend WithEvents btnLEDS As System.Windows.Forms.Button
    Friend WithEvents btnBitmS As System.Windows.Forms.Button
    Friend WithEvents btnexp As System.Windows.Forms.Button
    Friend WithEvents gbMainUnits As System.Windows.Forms.GroupBox
    Friend WithEvents btnPDMain As System.Windows.Forms.Button
    Friend WithEvents btnBitM As System.Windows.Forms.Button
    Friend WithEvents btnSpliceID As System.Windows.Forms.Button
    Friend WithEvents gbShape1 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' These arrays are plain fields, not WithEvents, so no Handles clause can name their elements.
    ''' Any events on them must be attached with AddHandler. The number is the upper bound, not the
    ''' length: nud1(13) holds 14 slots, indexed 0 to 13. Each slot is Nothing until a control is
    ''' stored in it.
    ''' </summary>
    Friend nud1(13) As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' Under the same rule, udUnit(3) has four slots, 0 to 3. Reading udUnit(4) throws
    ''' IndexOutOfRangeException.
    ''' </summary>
    Friend udUnit(3) As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' udShape(1) holds two slots, 0 and 1. Both start as Nothing, so using an element before a
    ''' control is assigned to it throws NullReferenceException.
    ''' </summary>
    Friend udShape(1) As System.Windows.Forms.NumericUpDown
    Friend WithEvents udSimp As System.Windows.Forms.NumericUpDown
    Friend WithEvents chlSh As System.Windows.Forms.CheckBox
    Friend WithEvents mR2 As System.Windows.Forms.CheckBox
    Friend WithEvents gbLOK As System.Windows.Forms.GroupBox
    Friend WithEvents gbLED As System.Windows.Forms.GroupBox
    Friend WithEvents gbBitmap As System.Windows.Forms.GroupBox
    Friend WithEvents gbOther As System.Windows.Forms.GroupBox
    Friend WithEvents ShpD120520ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' This field is typed ContextMenuStrip and is not WithEvents. It can be shown or assigned to a
    ''' control, but its events can only be attached with AddHandler.
    ''' </summary>
    Friend btnPrintSet As System.Windows.Forms.ContextMenuStrip
    ''' <summary>
    ''' Like btnPrintSet, this is a ContextMenuStrip without WithEvents. No Handles clause can refer
    ''' to it.
    ''' </summary>
    Friend btnBitmUnits As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents grbCenterline As System.Windows.Forms.GroupBox
    Friend WithEvents chkAutoOffset As System.Windows.Forms.CheckBox
    Friend WithEvents lblCntrOffset As System.Windows.Forms.Label
    Friend WithEvents txtCntrOffset As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblOutline As System.Windows.Forms.Label
    Friend WithEvents txtOutline As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblConv As System.Windows.Forms.Label
    Friend WithEvents numConv As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkOuterSolid As System.Windows.Forms.CheckBox
    Friend WithEvents chkOutlineSize As System.Windows.Forms.CheckBox
    Friend WithEvents chkOuterOff As System.Windows.Forms.CheckBox
    Friend WithEvents chkShpDiscard As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' radFillOpt and radInnerOpt behave as a pair only within one parent. Exactly one can be
    ''' checked there once either has been selected, but both may start unchecked.
    ''' </summary>
    Friend WithEvents radFillOpt As System.Windows.Forms.RadioButton
    Friend WithEvents radInnerOpt As System.Windows.Forms.RadioButton
    Friend WithEvents btnCntrUndo As System.Windows.Forms.Button
    Friend WithEvents btnReport As System.Windows.Forms.Button
    Friend WithEvents grbMain As System.Windows.Forms.GroupBox
    Friend WithEvents grbLogoCntrl As System.Windows.Forms.GroupBox
    Friend WithEvents btnOperator As System.Windows.Forms.Button
    Friend WithEvents grbBottom As System.Windows.Forms.GroupBox
    Friend WithEvents btnTechno As System.Windows.Forms.Button
    Friend WithEvents grbTools As System.Windows.Forms.GroupBox
    Friend WithEvents btnTools As System.Windows.Forms.Button
    Friend WithEvents grbMenus As System.Windows.Forms.GroupBox
    Friend WithEvents grbModule As System.Windows.Forms.GroupBox
    Friend WithEvents cmbShape As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' A TextBox holds free text, unlike the NumericUpDown fields around it. Any number read from
    ''' it must be parsed, and the text may not be numeric at all.
    ''' </summary>
    Friend WithEvents txtStdL As System.Windows.Forms.TextBox
    Friend WithEvents btnColor As System.Windows.Forms.Button
    Friend WithEvents chkDots As System.Windows.Forms.CheckBox
    Friend WithEvents chkTurn90 As System.Windows.Forms.CheckBox
    Friend WithEvents cmbThk As System.Windows.Forms.ComboBox
    Friend WithEvents cmbPosition As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Text here can be anything the user types, including an empty box. A count taken from it must
    ''' be parsed and checked before use.
    ''' </summary>
    Friend WithEvents txtRepeat As System.Windows.Forms.TextBox
    Friend WithEvents grbGenObj As System.Windows.Forms.GroupBox
    Friend WithEvents txCross As System.Windows.Forms.CheckBox
    Friend WithEvents txCrossClr As System.Windows.Forms.CheckBox
    Friend WithEvents UsePath As System.Windows.Forms.CheckBox
    Friend WithEvents GroupModeBox As System.Windows.Forms.CheckBox
    Friend WithEvents chkDocker As System.Windows.Forms.CheckBox
    Friend WithEvents rot90Right As System.Windows.Forms.CheckBox
    Friend WithEvents rot90Left As System.Windows.Forms.CheckBox
    Friend WithEvents rot90Top As System.Windows.Forms.CheckBox
    Friend WithEvents rot90Bottom As System.Windows.Forms.CheckBox
    Friend WithEvents ObjRotation As System.Windows.Forms.NumericUpDown
    Friend WithEvents ObjWidth As System.Windows.Forms.NumericUpDown
    Friend WithEvents ObjSpaceBetween As System.Windows.Forms.NumericUpDown
    Friend WithEvents ObjOffset As System.Windows.Forms.NumericUpDown
    Friend WithEvents GenObj As System.Windows.Forms.Button
    Friend WithEvents UndoGen As System.Windows.Forms.Button
    Friend WithEvents lblShape As System.Windows.Forms.Label
    Friend WithEvents lblStdL As System.Windows.Forms.Label
    Friend WithEvents lblObjRotation As System.Windows.Forms.Label
    Friend WithEvents lblObjSpace As System.Windows.Forms.Label
    Friend WithEvents lblObjOffset As System.Windows.Forms.Label
    Friend WithEvents grbHoles As System.Windows.Forms.GroupBox
    Friend WithEvents lblhole As System.Windows.Forms.Label
    Friend WithEvents cmbHoleShape As System.Windows.Forms.ComboBox
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents cmbHoleSize As System.Windows.Forms.ComboBox
    Friend WithEvents cmbHoleClr As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' A Panel is a plain container. Setting its Visible to False hides every control inside it
    ''' together.
    ''' </summary>
    Friend WithEvents pnlHoleColour As System.Windows.Forms.Panel
    Friend WithEvents lblCutout As System.Windows.Forms.Label
    Friend WithEvents txtCutoutX As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtCutoutY As System.Windows.Forms.NumericUpDown
    Friend WithEvents grbDrillLacing As System.Windows.Forms.GroupBox
    Friend WithEvents cmbDrillLacing As System.Windows.Forms.ComboBox
    Friend WithEvents lblRoundTo As System.Windows.Forms.Label
    Friend WithEvents chkNoHDistance As System.Windows.Forms.CheckBox
    Friend WithEvents chkNoVertDistance As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Children of this panel hide and show with it, so toggling the panel switches its whole set
    ''' of distance fields at once.
    ''' </summary>
    Friend WithEvents pnlDrillLacing1 As System.Windows.Forms.Panel
    Friend WithEvents txtXDistance As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblUnits1 As System.Windows.Forms.Label
    Friend WithEvents txtYDistance As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblUnits2 As System.Windows.Forms.Label
    ''' <summary>
    ''' Value is a Decimal even when DecimalPlaces is 0. A count read from it needs converting. For
    ''' example, CInt(2.5D) gives 2, because Visual Basic rounds halves to the even integer.
    ''' </summary>
    Friend WithEvents txtHTimes As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtXHorzBorder As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblUnits4 As System.Windows.Forms.Label
    Friend WithEvents txtEpsH As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtEpsV As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblDrillLacing As System.Windows.Forms.Label
    Friend WithEvents pnlDrillLacing2 As System.Windows.Forms.Panel
    Friend WithEvents txtXDistance2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblUnits5 As System.Windows.Forms.Label
    Friend WithEvents txtXDistance3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblUnits7 As System.Windows.Forms.Label
    Friend WithEvents txtXDistance4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblUnits8 As System.Windows.Forms.Label
    Friend WithEvents txtYDistance2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblUnits9 As System.Windows.Forms.Label
    Friend WithEvents txtYDistance3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblUnits10 As System.Windows.Forms.Label
    Friend WithEvents txtBorder2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblUnits13 As System.Windows.Forms.Label
    Friend WithEvents txtBorder3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblUnits14 As System.Windows.Forms.Label
    Friend WithEvents txtBorder4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtBorder5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtBorder6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents grbVCut As System.Windows.Forms.GroupBox
    Friend WithEvents cmbVCut As System.Windows.Forms.ComboBox
    Friend WithEvents btnVCut As System.Windows.Forms.Button
    Friend WithEvents btnManual As System.Windows.Forms.Button
    Friend WithEvents btnEllipseTaper As System.Windows.Forms.Button
    Friend WithEvents btnEntryExitCutter As System.Windows.Forms.Button
    Friend WithEvents btnEntryCut As System.Windows.Forms.Button
    Friend WithEvents pnlVCutOptions As System.Windows.Forms.Panel
    Friend WithEvents txtVCut As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblVCuts As System.Windows.Forms.Label
    Friend WithEvents chkHoleCenter As System.Windows.Forms.CheckBox
    Friend WithEvents txtHoleCenter As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblHoleCenters As System.Windows.Forms.Label
    Friend WithEvents pnlManualOptions As System.Windows.Forms.Panel
    Friend WithEvents pnlEllipseTaper As System.Windows.Forms.Panel
    Friend WithEvents txtobjheight As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblObjectHeight As System.Windows.Forms.Label
    Friend WithEvents lblEllipseTaperLabel As System.Windows.Forms.Label
    Friend WithEvents pnlEntryExitCutter As System.Windows.Forms.Panel
    ''' <summary>
    ''' These two entry-cut sizes are TextBoxes, not NumericUpDowns. They have no range limits, so
    ''' the value must be parsed and range-checked wherever it is read.
    ''' </summary>
    Friend WithEvents txtEntryCutWidth As System.Windows.Forms.TextBox
    Friend WithEvents txtEntryCutHeight As System.Windows.Forms.TextBox
    Friend WithEvents pnlEntryCut As System.Windows.Forms.Panel
    Friend WithEvents pnlExitCut As System.Windows.Forms.Panel
    Friend WithEvents pnlLeadIn As System.Windows.Forms.Panel
    Friend WithEvents pnlLeadOut As System.Windows.Forms.Panel
    ''' <summary>
    ''' Despite its prefix, this field is a GroupBox, so it has no Click behaviour of a button. It
    ''' only groups the controls placed in it.
    ''' </summary>
    Friend WithEvents cmdb_Zero As System.Windows.Forms.GroupBox
    Friend WithEvents cmdb_Z18S As System.Windows.Forms.Button
    Friend WithEvents lbl_ZeroF As System.Windows.Forms.Label
    Friend WithEvents nupd_Zero As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' This field is declared as a CheckBox and toggles Checked on each click.
    ''' </summary>
    Friend WithEvents cmdb_G0 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Both of these fields are declared as PictureBox controls, each displaying a single Image.
    ''' </summary>
    Friend WithEvents ImgList16 As System.Windows.Forms.PictureBox
    Friend WithEvents ImgList32 As System.Windows.Forms.PictureBox
    Friend WithEvents listCommand As System.Windows.Forms.ComboBox
    Friend WithEvents cmdb_Recover As System.Windows.Forms.Button
    Friend WithEvents cmdb_Stop As System.Windows.Forms.Button
    Friend WithEvents cmdb_End As System.Windows.Forms.Button
    Friend WithEvents cmdb_Start As System.Windows.Forms.Button
    Friend WithEvents numEndY As System.Windows.Forms.NumericUpDown
    Friend WithEvents numEndX As System.Windows.Forms.NumericUpDown
    Friend WithEvents numStartY As System.Windows.Forms.NumericUpDown
    Friend WithEvents ckb_ChangeCavity As System.Windows.Forms.CheckBox
    Friend WithEvents LabelPower As System.Windows.Forms.Label
    Friend WithEvents numPower As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmdb_PowerReset As System.Windows.Forms.Button
    Friend WithEvents cmd_PowerAdd As System.Windows.Forms.Button
    Friend WithEvents chkb_InitAngle As System.Windows.Forms.CheckBox
    Friend WithEvents cmdb_PowerPause As System.Windows.Forms.Button
    Friend WithEvents cmdb_PowerStart As System.Windows.Forms.Button
    Friend WithEvents NumHight As System.Windows.Forms.NumericUpDown
    Friend WithEvents nup_Tec As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmdb_PauseResume As System.Windows.Forms.Button
    Friend WithEvents NumWidth As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmdb_LaserON As System.Windows.Forms.Button
    Friend WithEvents cmdb_LaserOFF As System.Windows.Forms.Button
    ''' <summary>
    ''' These four fields are all Buttons as declared, so each raises Click rather than behaving as
    ''' a label.
    ''' </summary>
    Friend WithEvents CXLabel As System.Windows.Forms.Button
    Friend WithEvents CYTemp As System.Windows.Forms.Button
    Friend WithEvents CXTemp As System.Windows.Forms.Button
    Friend WithEvents CYLabel As System.Windows.Forms.Button
    Friend WithEvents cmdb_PulseResume As System.Windows.Forms.Button
    Friend WithEvents cmdb_PulsePause As System.Windows.Forms.Button
    Friend WithEvents cmdb_DotResume As System.Windows.Forms.Button
    Friend WithEvents cmdb_DotPause As System.Windows.Forms.Button
    Friend WithEvents BtnTray As System.Windows.Forms.Button
    Friend WithEvents GBundDots As System.Windows.Forms.Button
    Friend WithEvents cmdb_PulseEnd As System.Windows.Forms.Button
    Friend WithEvents cmdb_DotEnd As System.Windows.Forms.Button
    Friend WithEvents cmdb_Ball2End As System.Windows.Forms.Button
    Friend WithEvents cmdb_Ball2Pause As System.Windows.Forms.Button
    Friend WithEvents cmdb_Ball2Resume As System.Windows.Forms.Button
    Friend WithEvents cmdb_IOEnd As System.Windows.Forms.Button
    Friend WithEvents cmdb_IOResume As System.Windows.Forms.Button
    Friend WithEvents cmdb_IOPause As System.Windows.Forms.Button
    Friend WithEvents cmdb_MatrixRun As System.Windows.Forms.Button
    Friend WithEvents cmdb_Ball3Pause As System.Windows.Forms.Button
    Friend WithEvents cmdb_Ball3Resume As System.Windows.Forms.Button
    Friend WithEvents cmdb_Ball3End As System.Windows.Forms.Button
    Friend WithEvents cmdb_Matrix As System.Windows.Forms.Button
    Friend WithEvents cmdb_ParamPause As System.Windows.Forms.Button
    Friend WithEvents cmdb_ParamResume As System.Windows.Forms.Button
    Friend WithEvents cmdb_ParamEnd As System.Windows.Forms.Button
    Friend WithEvents chkb_Single As System.Windows.Forms.CheckBox
    Friend WithEvents chkb_PowerOpen As System.Windows.Forms.CheckBox
    Friend WithEvents LabelDY_Task As System.Windows.Forms.Label
    Friend WithEvents lbl_LibSetpoint As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents cmdb_PulseStart As System.Windows.Forms.Button
    Friend WithEvents numPixel As System.Windows.Forms.NumericUpDown
    Friend WithEvents OutPut1Pulse As System.Windows.Forms.NumericUpDown
    Friend WithEvents groupLaseroffatowing As System.Windows.Forms.GroupBox
    Friend WithEvents ckbDot_Mode As System.Windows.Forms.CheckBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents OutPut2Pulse As System.Windows.Forms.NumericUpDown
    Friend WithEvents nup_StepBall As System.Windows.Forms.NumericUpDown
    Friend WithEvents ckb_Pulseoff As System.Windows.Forms.CheckBox
    Friend WithEvents lblPulseFrequence As System.Windows.Forms.Label
    Friend WithEvents cmdb_DotStart As System.Windows.Forms.Button
    ''' <summary>
    ''' Minimum defaults to 0, so this control rejects negative values unless a lower Minimum is
    ''' set.
    ''' </summary>
    Friend WithEvents NumDelay As System.Windows.Forms.NumericUpDown
    Friend WithEvents ckb_Ymirror As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' This is a TextBox, so its position value arrives as text and is not limited to any range.
    ''' </summary>
    Friend WithEvents txb_LibPosition1 As System.Windows.Forms.TextBox
    Friend WithEvents txb_LibPosition2 As System.Windows.Forms.TextBox
    Friend WithEvents cmb_LibPosition As System.Windows.Forms.ComboBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents lbl_LibSpeed As System.Windows.Forms.Label
    Friend WithEvents lbl_LibGroup As System.Windows.Forms.Label
    Friend WithEvents lbl_LibSerial As System.Windows.Forms.Label
    Friend WithEvents cmb_LibValue As System.Windows.Forms.ComboBox
    Friend WithEvents PictureBox31 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btn_AddToPlot As System.Windows.Forms.Button
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button3D As System.Windows.Forms.Button
    Friend WithEvents ToolStripMenuItem18 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem19 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem13 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblFrequency As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip9 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip8 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem21 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem22 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ckb_LaserOff As System.Windows.Forms.CheckBox
    Friend WithEvents chkb_isUseTable2 As System.Windows.Forms.CheckBox
    Friend WithEvents ckb_Xmirror As System.Windows.Forms.CheckBox
    Friend WithEvents radAbs As System.Windows.Forms.RadioButton
    Friend WithEvents radIncrement As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' With the default SizeMode of Normal, a PictureBox draws its image at full size from the
    ''' top-left corner. Any part larger than the box is clipped.
    ''' </summary>
    Friend WithEvents LogoImage As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox23 As System.Windows.Forms.PictureBox
    Friend WithEvents LabelDX_Task As System.Windows.Forms.Label
    Friend WithEvents nupd_LaserFreq As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmdb_Ball2Start As System.Windows.Forms.Button
    Friend WithEvents nupd_IOX As System.Windows.Forms.NumericUpDown
    Friend WithEvents nupd_IOY As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbl_PowerAdjust As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents cmdb_IOStart As System.Windows.Forms.Button
    Friend WithEvents ToolStripMenuItem12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem14 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem15 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents rb_output2 As System.Windows.Forms.RadioButton
    Friend WithEvents rb_output1 As System.Windows.Forms.RadioButton
    Friend WithEvents rb_output0 As System.Windows.Forms.RadioButton
    Friend WithEvents cmdb_Ball3Start As System.Windows.Forms.Button
    Friend WithEvents PictureBox29 As System.Windows.Forms.PictureBox
    Friend WithEvents NumLibY As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumLibX As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents PictureBox35 As System.Windows.Forms.PictureBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    ''' <summary>
    ''' This field is a GroupBox, not a ComboBox. It has no items or selection, only child controls.
    ''' </summary>
    Friend WithEvents cmb_LibGroup As System.Windows.Forms.GroupBox
    Friend WithEvents num_Spread As System.Windows.Forms.NumericUpDown
    Friend WithEvents num_Coder As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmdb_ParamStart As System.Windows.Forms.Button
    Friend WithEvents PictureBox36 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox37 As System.Windows.Forms.PictureBox
    Friend WithEvents lbl_Spread As System.Windows.Forms.Label
    Friend WithEvents lbl_Coder As System.Windows.Forms.Label
    ''' <summary>
    ''' rdoYrev and rdoYLib are CheckBoxes, so unlike radio buttons both can be checked at the same
    ''' time. Nothing in the control type makes them exclusive.
    ''' </summary>
    Friend WithEvents rdoYrev As System.Windows.Forms.CheckBox
    Friend WithEvents rdoYLib As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' With the default DropDownStyle of DropDown, the user can type text that matches no item.
    ''' Text may then hold a value while SelectedIndex stays -1.
    ''' </summary>
    Friend WithEvents ComboBox7 As System.Windows.Forms.ComboBox
    Friend WithEvents NumericUpDown22 As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' ValueChanged fires only when Value actually changes, whether by the user or by code.
    ''' Assigning the current value again raises nothing.
    ''' </summary>
    Friend WithEvents NumericUpDown23 As System.Windows.Forms.NumericUpDown

    ''' <summary>
    ''' The document has no nodes until something loads or builds into it. Until then,
    ''' DocumentElement is Nothing, so reading settings before a load finds no root element.
    ''' </summary>
    Dim settingsXml As New XmlDocument
    ''' <summary>
    ''' This is worked out once, when the form is constructed, from the APPDATA environment
    ''' variable. Later changes to that variable do not move the settings file for this instance.
    ''' </summary>
    Dim settingsPath As String = Environ("appdata") & "\CorelDRAW\LEDTool.xml"
    ''' <summary>The size of an LED dot in millimetres, kept in the settings file.</summary>
    ReadOnly Property htt As Double
        Get
            ' Each read goes back to the document, so a change made in settingsXml shows up on the
            ' next read. DocumentElement("htt") is the first child element of the root whose name
            ' is exactly htt, since XML names are case-sensitive. If there is no such element, the
            ' indexer returns Nothing and reading InnerText throws NullReferenceException. Val
            ' ignores culture and stops at the first character it cannot use: "2.5" gives 2.5,
            ' "2,5" gives 2 and "abc" gives 0.
            Return Val(settingsXml.DocumentElement("htt").InnerText)
        End Get
    End Property
    ''' <summary>
    ''' These three types differ in precision. Single keeps about seven significant digits, so a
    ''' value such as 0.1 stored in singleValue does not compare equal to the same 0.1 stored in
    ''' doubleValue.
    ''' </summary>
    Dim decimalValue As Decimal
    ''' <summary>
    ''' Converting a Double into this field with CSng keeps only about seven digits. For example,
    ''' 0.1 becomes roughly 0.100000001, and that difference appears when the value is widened back
    ''' to Double.
    ''' </summary>
    Dim singleValue As Single
    ''' <summary>
    ''' Double keeps 15 to 16 significant digits in binary, while NumericUpDown values are Decimal.
    ''' Moving a value between the two needs an explicit conversion, such as CDbl, under strict
    ''' typing.
    ''' </summary>
    Dim doubleValue As Double
    ''' <summary>
    ''' Boolean fields already default to False. The explicit initializers here and on the flags
    ''' below only make the starting state visible.
    ''' </summary>
    Dim stateFlag As Boolean = False

    ''' <summary>
    ''' A separate top-level form is created with every frmMain, whether or not progress is ever
    ''' shown. It is not part of this form's control tree.
    ''' </summary>
    Dim progressForm As Form = New Form
    ''' <summary>
    ''' A new ProgressBar starts with Minimum 0 and Maximum 100.
    ''' </summary>
    Private progressIndicator As Windows.Forms.ProgressBar = New ProgressBar
    ''' <summary>
    ''' This is a Double, while ProgressBar.Value is an Integer. Assigning a Value below Minimum or
    ''' above Maximum raises ArgumentOutOfRangeException. For example, 100.4 converts to 100 and is
    ''' accepted, but 100.6 rounds to 101 and throws with the default range.
    ''' </summary>
    Dim progressValue As Double

    ''' <summary>
    ''' Short holds -32768 to 32767. With Visual Basic's default overflow checking, CShort(40000)
    ''' raises an OverflowException instead of wrapping.
    ''' </summary>
    Dim shortValue1 As Short
    ''' <summary>
    ''' In Visual Basic, Short plus Short is computed as Short. With overflow checking on, 20000 +
    ''' 20000 throws OverflowException instead of wrapping to a negative number.
    ''' </summary>
    Dim shortValue2 As Short

    ''' <summary>
    ''' This starts at (0, 0), and offsetX and offsetY start at 0. Code reading them before they are
    ''' set gets the origin, not a stored position.
    ''' </summary>
    Dim lastPoint As Point = New Point()
    ''' <summary>
    ''' One As clause covers both names, so offsetX and offsetY are both Integer. A Point holds
    ''' whole-number coordinates, so fractional offsets must be rounded before they are stored.
    ''' </summary>
    Dim offsetX, offsetY As Integer

    ''' <summary>
    ''' All five flags start False for each new form instance. They are instance fields, so a second
    ''' frmMain does not share them.
    ''' </summary>
    Dim flag1 As Boolean = False
    ''' <summary>
    ''' Nothing in the code shown sets or reads these flags.
    ''' </summary>
    Dim flag2 As Boolean = False
    Dim flag3 As Boolean = False
    Dim flag4 As Boolean = False
    Dim flag5 As Boolean = False

    ''' <summary>
    ''' In Visual Basic, field initializers run before the rest of the constructor body. The
    ''' settings document, the progress form and its bar therefore already exist when
    ''' InitializeComponent creates the controls. Any control field used before InitializeComponent
    ''' returns is still Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' Load reads and parses the whole file at this point. A missing file or folder raises
        ' FileNotFoundException or DirectoryNotFoundException, and malformed XML raises
        ' XmlException. The exception leaves New, so no form is created. This line runs after
        ' InitializeComponent, so any event raised while the controls were set up found
        ' settingsXml still empty.
        settingsXml.Load(settingsPath)
        ' The loaded document and its path are passed to names declared elsewhere. These
        ' assignments come after Load, so if Load throws, none of them happen.
        e_Form = settingsXml : dosya_xml = settingsPath
        ' The progress form and its bar are handed on as two separate objects. Nothing here adds
        ' progressIndicator to progressForm's Controls, so the bar appears on that form only if
        ' other code places it there.
        frmProgress = progressForm : prgBar = progressIndicator
        ' These two names receive the same document and path as the pair on the line above.
        XMLDOC = settingsXml : XMLFULLPATH = settingsPath
        ' This is the final pair to receive the settings document and file path, so each of the
        ' four pairs is set from the same two fields.
        doc = settingsXml : config = settingsPath
        ' Setting Width after InitializeComponent overrides the width the designer gave the form.
        ' If widthScale is 1.5, the form becomes 404 * 1.5 = 606 pixels wide. Any MinimumSize or
        ' MaximumSize on the form still limits the result.
        Me.Width = 404 * widthScale
    End Sub

    ''' <summary>Each tool button opens its menu below it.</summary>
    Private Sub ToolMenu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnMatrix.Click, btnUnder.Click, btnSpacing.Click, Button16.Click
        ' The dictionary is rebuilt on every click. Keys are compared by reference, since Button
        ' does not override Equals. From adds each pair in turn, so listing the same button twice
        ' throws ArgumentException. A sender that is missing from the dictionary makes the lookup
        ' below throw KeyNotFoundException.
        Dim menus As New Dictionary(Of Object, ContextMenuStrip) From {{btnMatrix, ContextMenuStrip3}, {btnUnder, ContextMenuStrip6}, {btnSpacing, ContextMenuStrip5}, {Button16, ContextMenuStrip7}}
        ' Show takes coordinates in the clicked control's client space, so (0, Height) is the
        ' button's lower-left corner. For a button 23 pixels tall, the menu opens 23 pixels below
        ' the button's top-left point. The cast to Control holds because every sender in the
        ' Handles list is a Button.
        menus(sender).Show(CType(sender, Control), 0, CType(sender, Control).Height)
    End Sub

End Class
