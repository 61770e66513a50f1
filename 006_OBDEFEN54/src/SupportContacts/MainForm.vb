' Declares the controls of a Windows Forms window, MainForm, which inherits Form: a tooltip,
' numbered sets of buttons, many group boxes, picture boxes, text boxes, two panels, labels and
' input boxes, plus two Shared fields held at class level. Because the class is Partial, any other
' Partial MainForm declaration in this namespace is merged into this same type, so these fields
' are the storage that such code creates, lays out and reads. Every control field except the
' tooltip is declared WithEvents, which lets methods of the class bind to their events through
' Handles clauses.
Option Strict Off
Option Explicit On
Namespace SupportContacts
    Partial Friend Class MainForm
    	Inherits System.Windows.Forms.Form
    	''' <summary>
    	''' Typed as IContainer, the interface Windows Forms uses to own non-visual components such
    	''' as a ToolTip, so that disposing the container disposes them too; being Private, only
    	''' MainForm itself can reach it.
    	''' </summary>
    	Private _components As System.ComponentModel.IContainer
    	''' <summary>
    	''' Unlike the other control fields this one is Public and not WithEvents, so a Handles
    	''' clause cannot name its events and a handler for it would need AddHandler; since MainForm
    	''' itself is Friend, Public still exposes it only within this assembly.
    	''' </summary>
    	Public HintToolTip As System.Windows.Forms.ToolTip
    	''' <summary>
    	''' The terAsiaButton fields cover suffixes 0 to 13, declared out of numeric order here with
    	''' 11 to 13 further down; declaration order has no effect at run time, so tab order and
    	''' layout come from each control's properties, not from the position of these lines.
    	''' </summary>
    	Friend WithEvents terAsiaButton10 As System.Windows.Forms.Button
    	Friend WithEvents terAsiaButton9 As System.Windows.Forms.Button
    	Friend WithEvents terAsiaButton8 As System.Windows.Forms.Button
    	Friend WithEvents terAsiaButton7 As System.Windows.Forms.Button
    	Friend WithEvents terAsiaButton6 As System.Windows.Forms.Button
    	Friend WithEvents terAsiaButton4 As System.Windows.Forms.Button
    	Friend WithEvents terAsiaButton3 As System.Windows.Forms.Button
    	Friend WithEvents terAsiaButton2 As System.Windows.Forms.Button
    	Friend WithEvents terAsiaButton1 As System.Windows.Forms.Button
    	Friend WithEvents terAsiaButton0 As System.Windows.Forms.Button
    	Friend WithEvents terAsiaButton5 As System.Windows.Forms.Button
    	Friend WithEvents terAsiaGroup As System.Windows.Forms.GroupBox
    	Friend WithEvents japanMailPicture As System.Windows.Forms.PictureBox
    	''' <summary>
    	''' Under WithEvents, assigning a different TextBox to one of these fields detaches the
    	''' Handles-bound handlers from the old control and attaches them to the new one; the
    	''' locationTextBox suffixes are exactly 0, 1, 3, 4, 5, 6, 8 to 16, 19, 20, 23 and 24,
    	''' nineteen in all, so any lookup by a constructed name must stick to these.
    	''' </summary>
    	Friend WithEvents locationTextBox19 As System.Windows.Forms.TextBox
    	Friend WithEvents locationTextBox20 As System.Windows.Forms.TextBox
    	''' <summary>
    	''' Region group boxes such as asiaGroup and the numbered countryNGroup boxes are plain
    	''' fields here; which controls sit inside which box is set by adding controls to each box's
    	''' Controls collection, not by the order of these declarations.
    	''' </summary>
    	Friend WithEvents asiaGroup As System.Windows.Forms.GroupBox
    	Friend WithEvents australiaGroup As System.Windows.Forms.GroupBox
    	Friend WithEvents indiaMailPicture1 As System.Windows.Forms.PictureBox
    	Friend WithEvents locationTextBox6 As System.Windows.Forms.TextBox
    	Friend WithEvents country24Group As System.Windows.Forms.GroupBox
    	Friend WithEvents indiaMailPicture2 As System.Windows.Forms.PictureBox
    	Friend WithEvents locationTextBox8 As System.Windows.Forms.TextBox
    	Friend WithEvents country26Group As System.Windows.Forms.GroupBox
    	Friend WithEvents indiaMailPicture0 As System.Windows.Forms.PictureBox
    	Friend WithEvents locationTextBox9 As System.Windows.Forms.TextBox
    	Friend WithEvents country22Group As System.Windows.Forms.GroupBox
    	Friend WithEvents indiaGroup As System.Windows.Forms.GroupBox
    	Friend WithEvents latinAmericaMailPicture As System.Windows.Forms.PictureBox
    	Friend WithEvents locationTextBox4 As System.Windows.Forms.TextBox
    	Friend WithEvents country25Group As System.Windows.Forms.GroupBox
    	Friend WithEvents latinAmGroup As System.Windows.Forms.GroupBox
    	Friend WithEvents locationTextBox23 As System.Windows.Forms.TextBox
    	Friend WithEvents arlesMailPicture1 As System.Windows.Forms.PictureBox
    	Friend WithEvents locationTextBox24 As System.Windows.Forms.TextBox
    	Friend WithEvents africaGroup As System.Windows.Forms.GroupBox
    	Friend WithEvents ukMailPicture0 As System.Windows.Forms.PictureBox
    	Friend WithEvents locationTextBox5 As System.Windows.Forms.TextBox
    	Friend WithEvents country23Group As System.Windows.Forms.GroupBox
    	Friend WithEvents canadaMailPicture As System.Windows.Forms.PictureBox
    	Friend WithEvents locationTextBox1 As System.Windows.Forms.TextBox
    	Friend WithEvents country1Group As System.Windows.Forms.GroupBox
    	Friend WithEvents locationTextBox0 As System.Windows.Forms.TextBox
    	Friend WithEvents usMailPicture As System.Windows.Forms.PictureBox
    	Friend WithEvents country0Group As System.Windows.Forms.GroupBox
    	Friend WithEvents northAmGroup As System.Windows.Forms.GroupBox
    	''' <summary>
    	''' The territoryButton fields run from 0 to 12, with territoryButton12 declared later
    	''' beside taiwanMailGroup; each is an independent field, so treating them as a set means
    	''' listing them by name, for example several entries in one Handles clause.
    	''' </summary>
    	Friend WithEvents territoryButton0 As System.Windows.Forms.Button
    	Friend WithEvents territoryButton1 As System.Windows.Forms.Button
    	Friend WithEvents territoryButton2 As System.Windows.Forms.Button
    	Friend WithEvents territoryButton3 As System.Windows.Forms.Button
    	Friend WithEvents territoryButton4 As System.Windows.Forms.Button
    	Friend WithEvents territoryButton5 As System.Windows.Forms.Button
    	Friend WithEvents territoryButton6 As System.Windows.Forms.Button
    	Friend WithEvents territoryButton7 As System.Windows.Forms.Button
    	Friend WithEvents territoryButton8 As System.Windows.Forms.Button
    	Friend WithEvents territoryButton9 As System.Windows.Forms.Button
    	Friend WithEvents territoryButton10 As System.Windows.Forms.Button
    	Friend WithEvents territoryButton11 As System.Windows.Forms.Button
    	''' <summary>
    	''' territoryPanel and territoryEuropePanel are Panel controls, so hiding or disabling a
    	''' panel also hides or disables whatever controls are added to its Controls collection.
    	''' </summary>
    	Friend WithEvents territoryPanel As System.Windows.Forms.Panel
    	Friend WithEvents locationTextBox3 As System.Windows.Forms.TextBox
    	Friend WithEvents midEastGroup As System.Windows.Forms.GroupBox
    	Friend WithEvents italyMailPicture As System.Windows.Forms.PictureBox
    	Friend WithEvents locationTextBox14 As System.Windows.Forms.TextBox
    	Friend WithEvents cisMailPicture As System.Windows.Forms.PictureBox
    	Friend WithEvents locationTextBox13 As System.Windows.Forms.TextBox
    	Friend WithEvents arlesMailPicture0 As System.Windows.Forms.PictureBox
    	Friend WithEvents locationTextBox16 As System.Windows.Forms.TextBox
    	Friend WithEvents brnoMailPicture As System.Windows.Forms.PictureBox
    	Friend WithEvents locationTextBox12 As System.Windows.Forms.TextBox
    	Friend WithEvents spainMailPicture As System.Windows.Forms.PictureBox
    	Friend WithEvents locationTextBox15 As System.Windows.Forms.TextBox
    	Friend WithEvents germanyMailPicture As System.Windows.Forms.PictureBox
    	Friend WithEvents locationTextBox10 As System.Windows.Forms.TextBox
    	Friend WithEvents ukMailPicture1 As System.Windows.Forms.PictureBox
    	Friend WithEvents locationTextBox11 As System.Windows.Forms.TextBox
    	Friend WithEvents europeGroup As System.Windows.Forms.GroupBox
    	''' <summary>
    	''' The countryButton fields cover suffixes 0 to 9, ten buttons, with countryButton9
    	''' declared separately next to pakistanGroup.
    	''' </summary>
    	Friend WithEvents countryButton0 As System.Windows.Forms.Button
    	Friend WithEvents countryButton1 As System.Windows.Forms.Button
    	Friend WithEvents countryButton2 As System.Windows.Forms.Button
    	Friend WithEvents countryButton3 As System.Windows.Forms.Button
    	Friend WithEvents countryButton4 As System.Windows.Forms.Button
    	Friend WithEvents countryButton5 As System.Windows.Forms.Button
    	Friend WithEvents countryButton6 As System.Windows.Forms.Button
    	Friend WithEvents countryButton7 As System.Windows.Forms.Button
    	Friend WithEvents countryButton8 As System.Windows.Forms.Button
    	Friend WithEvents assistPicture As System.Windows.Forms.PictureBox
    	Friend WithEvents territoryEuropePanel As System.Windows.Forms.Panel
    	''' <summary>
    	''' The territoryEuropeButton fields cover every suffix from 0 to 19, twenty buttons, in
    	''' mixed order; as with the other numbered sets, the suffix is only part of the field name
    	''' and gives the runtime no index to iterate over.
    	''' </summary>
    	Friend WithEvents territoryEuropeButton11 As System.Windows.Forms.Button
    	Friend WithEvents territoryEuropeButton10 As System.Windows.Forms.Button
    	Friend WithEvents territoryEuropeButton8 As System.Windows.Forms.Button
    	Friend WithEvents territoryEuropeButton7 As System.Windows.Forms.Button
    	Friend WithEvents territoryEuropeButton6 As System.Windows.Forms.Button
    	Friend WithEvents territoryEuropeButton5 As System.Windows.Forms.Button
    	Friend WithEvents territoryEuropeButton4 As System.Windows.Forms.Button
    	Friend WithEvents territoryEuropeButton3 As System.Windows.Forms.Button
    	Friend WithEvents territoryEuropeButton2 As System.Windows.Forms.Button
    	Friend WithEvents territoryEuropeButton1 As System.Windows.Forms.Button
    	Friend WithEvents territoryEuropeButton0 As System.Windows.Forms.Button
    	Friend WithEvents territoryEuropeButton12 As System.Windows.Forms.Button
    	Friend WithEvents territoryEuropeButton13 As System.Windows.Forms.Button
    	Friend WithEvents territoryEuropeButton14 As System.Windows.Forms.Button
    	Friend WithEvents territoryEuropeButton15 As System.Windows.Forms.Button
    	Friend WithEvents territoryEuropeButton16 As System.Windows.Forms.Button
    	Friend WithEvents territoryEuropeButton17 As System.Windows.Forms.Button
    	Friend WithEvents territoryEuropeButton9 As System.Windows.Forms.Button
    	Friend WithEvents territoryEuropeButton18 As System.Windows.Forms.Button
    	Friend WithEvents territoryEuropeButton19 As System.Windows.Forms.Button
    	Friend WithEvents countryButton9 As System.Windows.Forms.Button
    	Friend WithEvents pakistanGroup As System.Windows.Forms.GroupBox
    	Friend WithEvents italyMailPicture2 As System.Windows.Forms.PictureBox
    	''' <summary>
    	''' Six input text boxes, firstInputBox to sixthInputBox, are declared apart from the
    	''' locationTextBox set and in scattered order; their ordinal names say nothing about
    	''' position or tab order, which come from each control's own properties.
    	''' </summary>
    	Friend WithEvents firstInputBox As System.Windows.Forms.TextBox
    	Friend WithEvents thirdInputBox As System.Windows.Forms.TextBox
    	Friend WithEvents belgiumGroup As System.Windows.Forms.GroupBox
    	Friend WithEvents belgiumMailPicture As System.Windows.Forms.PictureBox
    	Friend WithEvents fourthInputBox As System.Windows.Forms.TextBox
    	''' <summary>
    	''' Seven labels, firstLabel to seventhLabel, are declared here and further down in mixed
    	''' order; Label controls are not selectable, so they can sit beside the input boxes without
    	''' changing keyboard navigation.
    	''' </summary>
    	Friend WithEvents firstLabel As System.Windows.Forms.Label
    	Friend WithEvents secondLabel As System.Windows.Forms.Label
    	Friend WithEvents asiaMailGroup As System.Windows.Forms.GroupBox
    	Friend WithEvents japanMailGroup As System.Windows.Forms.GroupBox
    	Friend WithEvents australiaMailGroup As System.Windows.Forms.GroupBox
    	Friend WithEvents southAfricaGroup As System.Windows.Forms.GroupBox
    	Friend WithEvents otherAfricaGroup As System.Windows.Forms.GroupBox
    	Friend WithEvents pakistanMailGroup As System.Windows.Forms.GroupBox
    	Friend WithEvents midEastMailGroup As System.Windows.Forms.GroupBox
    	Friend WithEvents ukGroup As System.Windows.Forms.GroupBox
    	Friend WithEvents italyGroup As System.Windows.Forms.GroupBox
    	Friend WithEvents franceGroup As System.Windows.Forms.GroupBox
    	Friend WithEvents centralEuropeGroup As System.Windows.Forms.GroupBox
    	Friend WithEvents spainGroup As System.Windows.Forms.GroupBox
    	Friend WithEvents russiaGroup As System.Windows.Forms.GroupBox
    	Friend WithEvents germanyGroup As System.Windows.Forms.GroupBox
    	''' <summary>
    	''' Eleven close buttons, from asiaCloseButton to assistanceCloseButton; because each is
    	''' WithEvents, a single method can handle several of their Click events by listing them all
    	''' in one Handles clause.
    	''' </summary>
    	Friend WithEvents asiaCloseButton As System.Windows.Forms.Button
    	Friend WithEvents europeCloseButton As System.Windows.Forms.Button
    	Friend WithEvents africaCloseButton As System.Windows.Forms.Button
    	Friend WithEvents australiaCloseButton As System.Windows.Forms.Button
    	Friend WithEvents indiaCloseButton As System.Windows.Forms.Button
    	Friend WithEvents israelCloseButton As System.Windows.Forms.Button
    	Friend WithEvents latinAmCloseButton As System.Windows.Forms.Button
    	Friend WithEvents midEastCloseButton As System.Windows.Forms.Button
    	Friend WithEvents northAmCloseButton As System.Windows.Forms.Button
    	Friend WithEvents pakistanCloseButton As System.Windows.Forms.Button
    	Friend WithEvents assistanceCloseButton As System.Windows.Forms.Button
    	''' <summary>
    	''' terAsiaButton13 down to terAsiaButton11 complete the 0 to 13 set started at the top of
    	''' the list, giving fourteen terAsiaButton fields.
    	''' </summary>
    	Friend WithEvents terAsiaButton13 As System.Windows.Forms.Button
    	Friend WithEvents terAsiaButton12 As System.Windows.Forms.Button
    	Friend WithEvents terAsiaButton11 As System.Windows.Forms.Button
    	Friend WithEvents taiwanMailGroup As System.Windows.Forms.GroupBox
    	Friend WithEvents secondInputBox As System.Windows.Forms.TextBox
    	Friend WithEvents taiwanMailPicture As System.Windows.Forms.PictureBox
    	Friend WithEvents territoryButton12 As System.Windows.Forms.Button
    	Friend WithEvents singaporeMailGroup As System.Windows.Forms.GroupBox
    	Friend WithEvents singaporeMailPicture As System.Windows.Forms.PictureBox
    	Friend WithEvents fifthInputBox As System.Windows.Forms.TextBox
    	Friend WithEvents sixthInputBox As System.Windows.Forms.TextBox
    	Friend WithEvents koreaMailGroup As System.Windows.Forms.GroupBox
    	Friend WithEvents asiaMailPicture As System.Windows.Forms.PictureBox
    	Friend WithEvents koreaMailPicture As System.Windows.Forms.PictureBox
    	Friend WithEvents australiaMailPicture As System.Windows.Forms.PictureBox
    	Friend WithEvents midEastMailPicture As System.Windows.Forms.PictureBox
    	Friend WithEvents ukMailPicture2 As System.Windows.Forms.PictureBox
    	Friend WithEvents logoPicture As System.Windows.Forms.PictureBox
    	Friend WithEvents fifthLabel As System.Windows.Forms.Label
    	Friend WithEvents fourthLabel As System.Windows.Forms.Label
    	Friend WithEvents thirdLabel As System.Windows.Forms.Label
    	Friend WithEvents sixthLabel As System.Windows.Forms.Label
    	Friend WithEvents seventhLabel As System.Windows.Forms.Label
    	''' <summary>
    	''' pictureBoxThree and pictureBoxFour follow a different naming pattern from the other
    	''' picture boxes, so searches for the MailPicture fields will not find them.
    	''' </summary>
    	Friend WithEvents pictureBoxThree As System.Windows.Forms.PictureBox
    	Friend WithEvents pictureBoxFour As System.Windows.Forms.PictureBox
    	Friend WithEvents internetGroup As System.Windows.Forms.GroupBox
    	Friend WithEvents contactsButton As System.Windows.Forms.Button
    	Friend WithEvents productsButton As System.Windows.Forms.Button
    	''' <summary>
    	''' Shared, so there is one _activeForm for the whole application domain rather than one per
    	''' MainForm instance; it holds Nothing until some code assigns it, and being Private only
    	''' MainForm code can read or write it.
    	''' </summary>
    	Private Shared _activeForm As MainForm
    	''' <summary>
    	''' Also Shared and Private, this flag starts as False, and any value set on it is seen by
    	''' every MainForm instance, not only the one that set it.
    	''' </summary>
    	Private Shared _creatingInstance As Boolean
    End Class
End Namespace
