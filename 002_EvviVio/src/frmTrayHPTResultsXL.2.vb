Partial Public Class frmTrayHPTResultsXL
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' These fields are Public, so code outside this form can reach or replace the controls.
	''' Renaming one means checking callers beyond this class. Because they are declared WithEvents,
	''' assigning a new control moves any Handles-clause handlers to that instance.
	''' </summary>
	Public WithEvents txtTrayNumber3 As System.Windows.Forms.TextBox
	''' <summary>
	''' Each field ending in 3 has a partner ending in 4 of the same type, matched one for one: tray
	''' number, description, zone name, warning button, column label and load panel. Adding or
	''' renaming a member of one set without the other leaves the two groups out of step.
	''' </summary>
	Public WithEvents txtDescription3 As System.Windows.Forms.TextBox
	Public WithEvents txtZoneName3 As System.Windows.Forms.TextBox
	Public WithEvents btnWarning3 As System.Windows.Forms.Button
	Public WithEvents lblColumnID3 As System.Windows.Forms.Label
	Public WithEvents pnlLoad3 As System.Windows.Forms.Panel
	Public WithEvents txtTrayNumber4 As System.Windows.Forms.TextBox
	Public WithEvents txtDescription4 As System.Windows.Forms.TextBox
	Public WithEvents txtZoneName4 As System.Windows.Forms.TextBox
	Public WithEvents btnWarning4 As System.Windows.Forms.Button
	Public WithEvents lblColumnID4 As System.Windows.Forms.Label
	Public WithEvents pnlLoad4 As System.Windows.Forms.Panel
	''' <summary>
	''' Triton, Ultrafrac and Superfrac each appear twice, once as a Button and once as a
	''' RadioButton, so renaming one control of a pair separates it from its partner.
	''' </summary>
	Public WithEvents btnTriton As System.Windows.Forms.Button
	Public WithEvents optTriton As System.Windows.Forms.RadioButton
	Public WithEvents btnUltrafrac As System.Windows.Forms.Button
	Public WithEvents btnSuperfrac As System.Windows.Forms.Button
	Public WithEvents optUltrafrac As System.Windows.Forms.RadioButton
	Public WithEvents optSuperfrac As System.Windows.Forms.RadioButton
	''' <summary>
	''' The index is part of the identifier, so _lblLineName_0, _1, _2 and _23 are separate fields,
	''' not elements of an array.
	''' </summary>
	Public WithEvents _lblLineName_23 As System.Windows.Forms.Label
	''' <summary>
	''' A Panel does not display its Text property the way a GroupBox shows a caption.
	''' </summary>
	Public WithEvents fraMaxFrac As System.Windows.Forms.Panel
	Public WithEvents _lblLineName_2 As System.Windows.Forms.Label
	Public WithEvents _lblLineName_1 As System.Windows.Forms.Label
	Public WithEvents _lblLineName_0 As System.Windows.Forms.Label
	''' <summary>
	''' These are MenuItem objects, which attach to a MainMenu or ContextMenu, not to a MenuStrip.
	''' </summary>
	Public WithEvents _mnuFile_11 As System.Windows.Forms.MenuItem
	''' <summary>
	''' Like every field here, each menu reference stays Nothing until code assigns an instance,
	''' because declaring it creates no object.
	''' </summary>
	Public WithEvents mnuFileMain As System.Windows.Forms.MenuItem
	Public WithEvents _mnuUnits_4 As System.Windows.Forms.MenuItem
	Public WithEvents mnuUnitsMain As System.Windows.Forms.MenuItem
	Public WithEvents _mnuWindow_2 As System.Windows.Forms.MenuItem
	Public WithEvents _mnuWindow_4 As System.Windows.Forms.MenuItem
	Public WithEvents _mnuHelp_2 As System.Windows.Forms.MenuItem
	Public WithEvents _mnuHelp_5 As System.Windows.Forms.MenuItem
	Public WithEvents mnuHelpMain As System.Windows.Forms.MenuItem
	''' <summary>
	''' lblWarnUF0 and lblWarnUF1 are declared next to this Panel, but nothing in the declarations
	''' places them inside it.
	''' </summary>
	Public WithEvents fraWarnUF As System.Windows.Forms.Panel
	Public WithEvents lblWarnUF0 As System.Windows.Forms.Label
	Public WithEvents lblWarnUF1 As System.Windows.Forms.Label
	Public WithEvents lblMinMax As System.Windows.Forms.Label
	Public WithEvents cmdClose As System.Windows.Forms.Button
	Public WithEvents mnuExit As System.Windows.Forms.MenuItem
	Public WithEvents lblHDPUnit2 As System.Windows.Forms.Label
	Public WithEvents lblHDPUnit1 As System.Windows.Forms.Label
	Public WithEvents lblHPTWarning As System.Windows.Forms.Label
	Public WithEvents mnuSelectPrinter As System.Windows.Forms.MenuItem
	Public WithEvents mnuPreviewTrayResults As System.Windows.Forms.MenuItem
	Public WithEvents mnuPrintTrayResults As System.Windows.Forms.MenuItem
	Public WithEvents mnuHelpContents As System.Windows.Forms.MenuItem
	Public WithEvents mnuHelpOffices As System.Windows.Forms.MenuItem
	Public WithEvents mnuHelpAssistance As System.Windows.Forms.MenuItem
	Public WithEvents mnuHelpAbout As System.Windows.Forms.MenuItem
	''' <summary>
	''' No declaration here makes the four unit items exclusive, so any single-choice checking
	''' depends on code that sets their Checked values.
	''' </summary>
	Public WithEvents mnuUnitsEnglish As System.Windows.Forms.MenuItem
	Public WithEvents mnuUnitsMetric As System.Windows.Forms.MenuItem
	Public WithEvents mnuUnitsDefault As System.Windows.Forms.MenuItem
	Public WithEvents mnuUnitsCustom As System.Windows.Forms.MenuItem
End Class
