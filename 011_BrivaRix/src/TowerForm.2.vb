' Declares, for one part of the partial form class frmTwr, a set of public PictureBox and Label
' fields whose numeric suffixes group them into parallel families named for pumps, arrows, feeds
' and products. Each field is declared WithEvents, so any Handles clause in frmTwr that names it
' is wired to whichever control the field currently holds. Because the fields are public, code
' outside the form can read or replace them. These declarations create no controls, so each field
' stays Nothing until some other code assigns it.
Partial Public Class frmTwr
    Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Suffixes run from 0 to 5 in this family. There is no array, so code that walks the set has
    ''' to name each field or build its own collection from them.
    ''' </summary>
    Public WithEvents picStripperArrows5 As System.Windows.Forms.PictureBox
    Public WithEvents picStripperArrows4 As System.Windows.Forms.PictureBox
    Public WithEvents picStripperArrows3 As System.Windows.Forms.PictureBox
    Public WithEvents picStripperArrows2 As System.Windows.Forms.PictureBox
    Public WithEvents picStripperArrows1 As System.Windows.Forms.PictureBox
    Public WithEvents picStripperArrows0 As System.Windows.Forms.PictureBox
    Public WithEvents picPumpVFeedLProduct4 As System.Windows.Forms.PictureBox
    Public WithEvents picPumpVFeedLProduct3 As System.Windows.Forms.PictureBox
    Public WithEvents picPumpVFeedLProduct2 As System.Windows.Forms.PictureBox
    Public WithEvents picPumpVFeedLProduct1 As System.Windows.Forms.PictureBox
    Public WithEvents picPumpVFeedLProduct0 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Assigning a new PictureBox to a WithEvents field detaches its Handles-bound handlers from
    ''' the old control and attaches them to the new one. Assigning Nothing detaches them without
    ''' attaching any.
    ''' </summary>
    Public WithEvents picPump5 As System.Windows.Forms.PictureBox
    Public WithEvents picPump4 As System.Windows.Forms.PictureBox
    Public WithEvents picPump3 As System.Windows.Forms.PictureBox
    Public WithEvents picPump2 As System.Windows.Forms.PictureBox
    Public WithEvents picPump1 As System.Windows.Forms.PictureBox
    Public WithEvents picPump0 As System.Windows.Forms.PictureBox
    Public WithEvents picRefluxArrow0 As System.Windows.Forms.PictureBox
    Public WithEvents picLeftArrow7 As System.Windows.Forms.PictureBox
    Public WithEvents picLeftArrow6 As System.Windows.Forms.PictureBox
    Public WithEvents picLeftArrow5 As System.Windows.Forms.PictureBox
    Public WithEvents picLeftArrow4 As System.Windows.Forms.PictureBox
    Public WithEvents picLeftArrow3 As System.Windows.Forms.PictureBox
    Public WithEvents picLeftArrow2 As System.Windows.Forms.PictureBox
    Public WithEvents picLeftArrow1 As System.Windows.Forms.PictureBox
    Public WithEvents picLeftArrow0 As System.Windows.Forms.PictureBox
    Public WithEvents picFeedSection2 As System.Windows.Forms.PictureBox
    Public WithEvents picFeedSection1 As System.Windows.Forms.PictureBox
    Public WithEvents picFeedSection0 As System.Windows.Forms.PictureBox
    Public WithEvents picQ4 As System.Windows.Forms.PictureBox
    Public WithEvents picQ3 As System.Windows.Forms.PictureBox
    Public WithEvents picQ2 As System.Windows.Forms.PictureBox
    Public WithEvents picQ1 As System.Windows.Forms.PictureBox
    Public WithEvents picQ0 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' These S fields share a prefix but not a sequence. They are listed out of numeric order, so
    ''' each is reached by its own name rather than by counting through a range.
    ''' </summary>
    Public WithEvents S39 As System.Windows.Forms.PictureBox
    Public WithEvents S38 As System.Windows.Forms.PictureBox
    Public WithEvents S37 As System.Windows.Forms.PictureBox
    Public WithEvents S9 As System.Windows.Forms.PictureBox
    Public WithEvents S3 As System.Windows.Forms.PictureBox
    Public WithEvents S10 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' This family is numbered from 1 to 5, while the neighbouring picStripperArrows family starts
    ''' at 0. Matching members of the two families by suffix is therefore not the same as matching
    ''' them by position.
    ''' </summary>
    Public WithEvents picStripperPumpArrow1 As System.Windows.Forms.PictureBox
    Public WithEvents picStripperPumpArrow2 As System.Windows.Forms.PictureBox
    Public WithEvents picStripperPumpArrow3 As System.Windows.Forms.PictureBox
    Public WithEvents picStripperPumpArrow4 As System.Windows.Forms.PictureBox
    Public WithEvents picStripperPumpArrow5 As System.Windows.Forms.PictureBox
    Public WithEvents picPumpLProduct0 As System.Windows.Forms.PictureBox
    Public WithEvents picPumpLProduct1 As System.Windows.Forms.PictureBox
    Public WithEvents picPumpLProduct2 As System.Windows.Forms.PictureBox
    Public WithEvents picPumpLProduct3 As System.Windows.Forms.PictureBox
    Public WithEvents picPumpLProduct4 As System.Windows.Forms.PictureBox
    Public WithEvents picPumpLProduct5 As System.Windows.Forms.PictureBox
    Public WithEvents picPumpLProduct6 As System.Windows.Forms.PictureBox
    Public WithEvents Btm As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Reading or setting a property such as Text on one of these Label fields before a control has
    ''' been assigned to it throws a NullReferenceException.
    ''' </summary>
    Public WithEvents lblLiqFeed6 As System.Windows.Forms.Label
    Public WithEvents lblLiqFeed5 As System.Windows.Forms.Label
    Public WithEvents lblLiqFeed4 As System.Windows.Forms.Label
    Public WithEvents lblLiqFeed3 As System.Windows.Forms.Label
    Public WithEvents lblLiqFeed2 As System.Windows.Forms.Label
    Public WithEvents lblLiqFeed1 As System.Windows.Forms.Label
    Public WithEvents lblLiqFeed0 As System.Windows.Forms.Label
    Public WithEvents lblVapFeed5 As System.Windows.Forms.Label
    Public WithEvents lblVapFeed4 As System.Windows.Forms.Label
    Public WithEvents lblVapFeed3 As System.Windows.Forms.Label
    Public WithEvents lblVapFeed2 As System.Windows.Forms.Label
    Public WithEvents lblVapFeed1 As System.Windows.Forms.Label
    Public WithEvents lblVapFeed0 As System.Windows.Forms.Label
    ''' <summary>
    ''' The lblVapProduct suffixes run from 0 to 7, the same range as picLeftArrow, which gives code
    ''' that pairs the two families one index range for both.
    ''' </summary>
    Public WithEvents lblVapProduct7 As System.Windows.Forms.Label
    Public WithEvents lblVapProduct6 As System.Windows.Forms.Label
    Public WithEvents lblVapProduct5 As System.Windows.Forms.Label
    Public WithEvents lblVapProduct4 As System.Windows.Forms.Label
    Public WithEvents lblVapProduct3 As System.Windows.Forms.Label
    Public WithEvents lblVapProduct2 As System.Windows.Forms.Label
    Public WithEvents lblVapProduct1 As System.Windows.Forms.Label
    Public WithEvents lblVapProduct0 As System.Windows.Forms.Label
    ''' <summary>
    ''' All parts of frmTwr merge into a single class, so each of these field names can be declared
    ''' only once across all of its parts.
    ''' </summary>
    Public WithEvents lblLiqProduct7 As System.Windows.Forms.Label
    Public WithEvents lblLiqProduct6 As System.Windows.Forms.Label
End Class
