Option Strict Off
Option Explicit On
Partial Public Class frmAgentWizard
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Because the field is declared WithEvents, any handler that names it in a Handles clause is
    ''' bound to the ComboBox the field holds at that moment, and assigning a different ComboBox
    ''' moves those handlers to the new one.
    ''' </summary>
    Friend WithEvents cbxPort As System.Windows.Forms.ComboBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    ''' <summary>
    ''' A MenuItem only appears once it is in the MenuItems collection of a menu or another
    ''' MenuItem, and its place there sets its position on screen, not the number in its name.
    ''' </summary>
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents txtNetCommunity As System.Windows.Forms.TextBox
    Friend WithEvents txtNetOID As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    ''' <summary>
    ''' A TabPage shows only while it is in a TabControl's TabPages collection, and its index there
    ''' depends on the order of that collection, not on the order of these declarations.
    ''' </summary>
    Friend WithEvents TabOften As System.Windows.Forms.TabPage
    Friend WithEvents TabContact As System.Windows.Forms.TabPage
    Friend WithEvents TabMessage As System.Windows.Forms.TabPage
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    ''' <summary>
    ''' While no entry is chosen, a ComboBox reports SelectedIndex as -1 and SelectedItem as
    ''' Nothing, so code reading the group must handle that case.
    ''' </summary>
    Friend WithEvents cbxAgentGroup As System.Windows.Forms.ComboBox
    Friend WithEvents lblGroups As System.Windows.Forms.Label
    Friend WithEvents lblAlertAction As System.Windows.Forms.Label
    Friend WithEvents TabFinish As System.Windows.Forms.TabPage
    ''' <summary>
    ''' A CheckBox starts unchecked unless its Checked property is set, and with ThreeState left
    ''' False its CheckState is only Checked or Unchecked.
    ''' </summary>
    Friend WithEvents chkEvtLocal As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Clicking a Button closes a modally shown form on its own only when the Button's DialogResult
    ''' is something other than None; otherwise its Click handler has to close the form.
    ''' </summary>
    Friend WithEvents btnFinish As System.Windows.Forms.Button
    ''' <summary>
    ''' With Option Strict Off, this box's Text can be assigned straight to a numeric variable and
    ''' is converted at run time, so blank or non-numeric text throws InvalidCastException at that
    ''' point rather than failing to compile.
    ''' </summary>
    Friend WithEvents TxtInterval As System.Windows.Forms.TextBox
    Friend WithEvents btnFinishBack As System.Windows.Forms.Button
    Friend WithEvents lblAlertStyle As System.Windows.Forms.Label
    Friend WithEvents btnProtoNext As System.Windows.Forms.Button
    Friend WithEvents cbxAlertStyle As System.Windows.Forms.ComboBox
    Friend WithEvents btnProtoBack As System.Windows.Forms.Button
    Friend WithEvents Label38 As System.Windows.Forms.Label
    ''' <summary>
    ''' Unlike the day CheckBoxes inside it, RadioButtons placed in one GroupBox clear each other
    ''' when AutoCheck is on, because that exclusion is scoped to a shared parent container.
    ''' </summary>
    Friend WithEvents gbxDaysOfWeek As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' These are seven independent CheckBoxes, so any mix of them can be checked at once, including
    ''' none at all.
    ''' </summary>
    Friend WithEvents chkDay7 As System.Windows.Forms.CheckBox
    Friend WithEvents chkDay6 As System.Windows.Forms.CheckBox
    Friend WithEvents chkDay5 As System.Windows.Forms.CheckBox
    Friend WithEvents chkDay4 As System.Windows.Forms.CheckBox
    Friend WithEvents chkDay3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkDay2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkDay1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    ''' <summary>
    ''' A ContextMenu appears only when it is assigned to a control's ContextMenu property or shown
    ''' with Show. Declaring it here, like mnuReplacements and mnuEnvironment, does neither.
    ''' </summary>
    Friend WithEvents mnuMessage As System.Windows.Forms.ContextMenu
    ''' <summary>
    ''' rbPPing and rbPTCP exclude each other automatically only if both sit in the same parent
    ''' container; in different containers both can be checked at once.
    ''' </summary>
    Friend WithEvents rbPPing As System.Windows.Forms.RadioButton
    Friend WithEvents btnHostNext As System.Windows.Forms.Button
    Friend WithEvents btnHostBack As System.Windows.Forms.Button
    Friend WithEvents TabNet As System.Windows.Forms.TabPage
    ''' <summary>
    ''' By default a TextBox is single-line and its MaxLength is 32767 characters, so longer message
    ''' text needs those properties changed.
    ''' </summary>
    Friend WithEvents txtMessage As System.Windows.Forms.TextBox
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents lblFinishMessage As System.Windows.Forms.Label
    ''' <summary>
    ''' The Escape key triggers a Button only when the form's CancelButton property is set to it;
    ''' declaring the field does not set that link.
    ''' </summary>
    Friend WithEvents btnCancel1 As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnTaskNext As System.Windows.Forms.Button
    Friend WithEvents txtDataOut As System.Windows.Forms.TextBox
    Friend WithEvents btnSNMPNext As System.Windows.Forms.Button
    Friend WithEvents btnSNMPBack As System.Windows.Forms.Button
    Friend WithEvents btnCompareNext As System.Windows.Forms.Button
    Friend WithEvents btnCompareBack As System.Windows.Forms.Button
    ''' <summary>
    ''' These menu items are declared in descending number order, but menu order comes only from
    ''' each item's position in its parent's MenuItems collection.
    ''' </summary>
    Friend WithEvents MenuItem34 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem33 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem32 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem31 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem30 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem29 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem28 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem27 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem26 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem25 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem24 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem23 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem22 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem21 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem20 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuReplacements As System.Windows.Forms.ContextMenu
    Friend WithEvents btnOftenNext As System.Windows.Forms.Button
    Friend WithEvents btnOftenBack As System.Windows.Forms.Button
    Friend WithEvents lblSeconds As System.Windows.Forms.Label
    ''' <summary>
    ''' A ComboBox with the default DropDown style lets the user type text that matches none of its
    ''' Items, so Text can hold any string, and SelectedIndex can be -1 while Text is not empty.
    ''' </summary>
    Friend WithEvents cbxInterval As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents btnWhereNext As System.Windows.Forms.Button
    Friend WithEvents btnWhereBack As System.Windows.Forms.Button
    Friend WithEvents btnTCPNext As System.Windows.Forms.Button
    Friend WithEvents btnTCPBack As System.Windows.Forms.Button
    Friend WithEvents btnFileNext As System.Windows.Forms.Button
    Friend WithEvents btnFileBack As System.Windows.Forms.Button
    ''' <summary>
    ''' With the default SelectionMode of One, at most one entry is selected at a time, and
    ''' SelectedIndex is -1 when nothing is selected.
    ''' </summary>
    Friend WithEvents lbxAlertAction As System.Windows.Forms.ListBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents gbxFDSize As System.Windows.Forms.GroupBox
    Friend WithEvents lblFileDirSizeL As System.Windows.Forms.Label
    ''' <summary>
    ''' This box and txtFileDirSizeG follow the same run-time conversion rule as TxtInterval, so an
    ''' empty or non-numeric size throws when it is converted to a number.
    ''' </summary>
    Friend WithEvents txtFileDirSizeL As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The Checked state of this box and the values in the size boxes are independent properties,
    ''' so the size fields keep their text even while the box is unchecked.
    ''' </summary>
    Friend WithEvents ChkFileSize As System.Windows.Forms.CheckBox
    Friend WithEvents lblFileDirSizeG As System.Windows.Forms.Label
    Friend WithEvents txtFileDirSizeG As System.Windows.Forms.TextBox
    Friend WithEvents MenuItem19 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem18 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem17 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem16 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem15 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem14 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem13 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem12 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEnvironment As System.Windows.Forms.ContextMenu
    Friend WithEvents lblContact As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents btnSvcNext As System.Windows.Forms.Button
    Friend WithEvents btnSvcBack As System.Windows.Forms.Button
    Friend WithEvents btnPerfNext As System.Windows.Forms.Button
    Friend WithEvents btnPerfBack As System.Windows.Forms.Button
    Friend WithEvents cbxPerfObject As System.Windows.Forms.ComboBox
    Friend WithEvents btnSysNext As System.Windows.Forms.Button
    Friend WithEvents btnSysBack As System.Windows.Forms.Button
    Friend WithEvents btnEventNext As System.Windows.Forms.Button
    Friend WithEvents btnEventBack As System.Windows.Forms.Button
    ''' <summary>
    ''' When items are added to a ComboBox, SelectedIndex does not change from -1, so a contact is
    ''' chosen only after the user or code sets one.
    ''' </summary>
    Friend WithEvents cbxContacts As System.Windows.Forms.ComboBox
    Friend WithEvents lblEvtMsg As System.Windows.Forms.Label
    Friend WithEvents lblEvtMsgI As System.Windows.Forms.Label
    Friend WithEvents rbPTCP As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Each Back and Next Button raises its own Click event, and one handler can serve several of
    ''' them by listing each one in its Handles clause.
    ''' </summary>
    Friend WithEvents btnTaskBack As System.Windows.Forms.Button
#End Region 
	
    ''' <summary>
    ''' AgentType and ProtoType are private to this form and start at 0. Code that branches on them
    ''' sees 0 until a value is set, so 0 either has to be a handled case or be replaced before the
    ''' first branch.
    ''' </summary>
    Dim AgentType As Integer
    ''' <summary>
    ''' An Integer field accepts any value in its range, including negatives, so a branch on it
    ''' needs an Else or default case for values it does not expect.
    ''' </summary>
    Dim ProtoType As Integer
    ''' <summary>
    ''' Starts False, so anything reading it before it is set takes the False path.
    ''' </summary>
    Dim SQLAgent As Boolean 'SQL USE CHECK
    ''' <summary>
    ''' Both start at 0 when the form is built, so a read before any assignment cannot be told apart
    ''' from a stored 0.
    ''' </summary>
    Dim PrevTab As Integer
    ''' <summary>
    ''' PrevTab and PrevTab2 are separate fields, so writing one leaves the other unchanged, and
    ''' each has to be set on its own.
    ''' </summary>
    Dim PrevTab2 As Integer

    ''' <summary>
    ''' Class-level Dim makes this Private to the form. It holds Nothing until something assigns it,
    ''' so any member call on it before that assignment throws a NullReferenceException.
    ''' </summary>
    Dim objDB As MireVia.db

End Class
