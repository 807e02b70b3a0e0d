Option Strict Off
Option Explicit On

Imports RichTextBox = RichTextLib.RichTextBox
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Public Class Calculator
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Each control field is declared WithEvents, so any procedure whose Handles clause names the
    ''' field is bound to whichever instance the field holds at that moment. Assigning a different
    ''' control to the field unhooks those handlers from the old one and hooks them to the new one.
    ''' </summary>
    Public WithEvents cnstadv As System.Windows.Forms.Button
    Public WithEvents trigonometry As System.Windows.Forms.Button
    Public WithEvents CP As System.Windows.Forms.Button
    Public WithEvents OP As System.Windows.Forms.Button
    Public WithEvents labelcmd As System.Windows.Forms.Button
    Public WithEvents chkcurrency As System.Windows.Forms.Button
    Public WithEvents X2function As System.Windows.Forms.Button
    Public WithEvents squareroot As System.Windows.Forms.Button
    Public WithEvents inverse As System.Windows.Forms.Button
    ''' <summary>
    ''' Exit is a Visual Basic keyword, so this field keeps a suffix rather than the bare word;
    ''' renaming it means updating every Handles clause that names it.
    ''' </summary>
    Public WithEvents Exit_Renamed As System.Windows.Forms.Button
    ''' <summary>
    ''' The fields are Public, so code outside this form can read them or replace them. Replacing
    ''' one also moves its Handles-bound handlers to the new control.
    ''' </summary>
    Public WithEvents backspace As System.Windows.Forms.Button
    Public WithEvents Savetape As System.Windows.Forms.Button
    Public WithEvents exponent As System.Windows.Forms.Button
    Public WithEvents setmemory As System.Windows.Forms.Button
    Public WithEvents readmemory As System.Windows.Forms.Button
    Public WithEvents submemory As System.Windows.Forms.Button
    Public WithEvents addmemory As System.Windows.Forms.Button
    Public WithEvents negexp As System.Windows.Forms.Button
    Public WithEvents plusminus As System.Windows.Forms.Button
    ''' <summary>
    ''' The digits are ten separate fields rather than one control array. A single handler for all
    ''' of them must therefore list every field in its Handles clause.
    ''' </summary>
    Public WithEvents bttn0 As System.Windows.Forms.Button
    ''' <summary>
    ''' Decimal is also a keyword, so the same suffix rule applies here.
    ''' </summary>
    Public WithEvents decimal_Renamed As System.Windows.Forms.Button
    Public WithEvents bttn1 As System.Windows.Forms.Button
    Public WithEvents bttn2 As System.Windows.Forms.Button
    Public WithEvents bttn3 As System.Windows.Forms.Button
    Public WithEvents bttn4 As System.Windows.Forms.Button
    Public WithEvents bttn5 As System.Windows.Forms.Button
    Public WithEvents bttn6 As System.Windows.Forms.Button
    ''' <summary>
    ''' Declaration order, with 9, 8 and 7 after 6, has no effect on where the buttons sit or on
    ''' their tab order.
    ''' </summary>
    Public WithEvents bttn9 As System.Windows.Forms.Button
    Public WithEvents bttn8 As System.Windows.Forms.Button
    Public WithEvents bttn7 As System.Windows.Forms.Button
    Public WithEvents clear As System.Windows.Forms.Button
    ''' <summary>
    ''' With Option Strict Off, late-bound calls on these fields compile without explicit casts, and
    ''' any errors surface only at run time.
    ''' </summary>
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents lblMemory As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    ''' <summary>
    ''' These are MenuItem objects, which appear only after being added to a menu. Their Click event
    ''' is what a Handles clause on them binds.
    ''' </summary>
    Public WithEvents Loadload As System.Windows.Forms.MenuItem
    Public WithEvents loadtape As System.Windows.Forms.MenuItem
    Public WithEvents Exit2 As System.Windows.Forms.MenuItem
    Public WithEvents file As System.Windows.Forms.MenuItem
    Public WithEvents help As System.Windows.Forms.MenuItem
    Public WithEvents helphelp As System.Windows.Forms.MenuItem
    Public WithEvents Advert As System.Windows.Forms.MenuItem
#Region "Windows Form Designer generated code "
#End Region
End Class
