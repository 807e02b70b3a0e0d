' Defines the program's main Windows Forms window: its buttons and menu items, a shared
' default-instance mechanism, the STA entry point that runs it, and a large block of per-instance
' fields. Main builds one Calculator and passes it to Application.Run, whose message loop lasts
' until the form closes. The constructor first decides whether the new form becomes the shared
' default instance, and only then calls InitializeComponent. Option Strict Off allows late binding
' and implicit narrowing conversions throughout. Option Explicit On still requires every variable
' to be declared.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility

Partial Public Class Calculator
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	''' <summary>
	''' Order of work: the base Form constructor runs first, then field initializers such as the
	''' five helper forms below, then the default-instance check, then InitializeComponent. This
	''' order means the default instance is recorded before any control setup runs.
	''' </summary>
	Public Sub New()
		MyBase.New()
		' Only the first qualifying instance is recorded. Once the shared field is set, later
		' Calculator instances leave it untouched.
		If m_vb6FormDefInstance Is Nothing Then
			' When the shared flag is True, the instance under construction becomes the default
			' without the entry-point check.
			If m_InitializingDefInstance Then
				m_vb6FormDefInstance = Me
			Else
				' The empty Catch swallows any exception from the reflection lookup, for example
				' when EntryPoint is Nothing. Construction then continues and the form is simply
				' not made the default.
				Try 
					'For the start-up form, the first instance created is the default instance.
					If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
						' Main is declared on Calculator. When it is the entry point, the
						' declaring type is Calculator, so the first form built this way becomes
						' the default. A subclass instance would fail the exact type comparison.
						m_vb6FormDefInstance = Me
					End If
				Catch
				End Try
			End If
		End If
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		' Disposing is True on an explicit Dispose call and False when reached from finalization.
		' Managed components are released only in the first case, because in the second they may
		' already have been finalized.
		If Disposing Then
			' The components container may be Nothing, so it is checked before Dispose is called
			' on it.
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		' The base Form cleanup runs on both paths, after the components, so the window handle and
		' controls are released either way.
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	''' <summary>
	''' These fields are Public, so any code holding a Calculator reference can reach these controls
	''' directly.
	''' </summary>
	Public ToolTip1 As System.Windows.Forms.ToolTip
	''' <summary>
	''' MainMenu is the older menu-bar type. The MenuItem fields are declared Friend, so only code
	''' in this assembly can reach them.
	''' </summary>
	Public MainMenu1 As System.Windows.Forms.MainMenu
	''' <summary>
	''' WithEvents lets methods bind to this button's events with Handles clauses. Assigning a new
	''' object to the field moves those bindings to it.
	''' </summary>
	Public WithEvents ConversionAdv As System.Windows.Forms.Button
	Public WithEvents Conversion_Renamed As System.Windows.Forms.Button
	Public WithEvents memdown As System.Windows.Forms.Button
	Public WithEvents regression As System.Windows.Forms.Button
	Public WithEvents mean As System.Windows.Forms.Button
	Public WithEvents selectMem As System.Windows.Forms.Button
	Public WithEvents Interest As System.Windows.Forms.Button
	Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
	Friend WithEvents AnnuityFuture2 As System.Windows.Forms.MenuItem
	Friend WithEvents Plane2 As System.Windows.Forms.MenuItem
	Friend WithEvents Line2 As System.Windows.Forms.MenuItem
	Public WithEvents konstant As System.Windows.Forms.Button
	Friend WithEvents Cubic2 As System.Windows.Forms.MenuItem
	Friend WithEvents Bessel2 As System.Windows.Forms.MenuItem
	Friend WithEvents Quadratic2 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
	Public WithEvents multipleregression As System.Windows.Forms.Button
	Public WithEvents trigback As System.Windows.Forms.Button
	Friend WithEvents MaxLoan As System.Windows.Forms.MenuItem
	Public WithEvents conversionreverse As System.Windows.Forms.Button
	Public WithEvents cnstntreverse As System.Windows.Forms.Button
	Friend WithEvents Amortize2 As System.Windows.Forms.MenuItem
	Friend WithEvents MortgagePayment2 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
	Friend WithEvents ENTER As System.Windows.Forms.Button
	Friend WithEvents Equations As System.Windows.Forms.MenuItem
	Friend WithEvents chkcurdown As System.Windows.Forms.Button
	Friend WithEvents CallArchive As System.Windows.Forms.MenuItem
	Friend WithEvents ReqPayment2 As System.Windows.Forms.MenuItem
	Friend WithEvents ebox As System.Windows.Forms.TextBox
	Friend WithEvents SaveMemory As System.Windows.Forms.MenuItem
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents About As System.Windows.Forms.MenuItem
	Friend WithEvents Intfutvalann2 As System.Windows.Forms.MenuItem
	Friend WithEvents FVperiods2 As System.Windows.Forms.MenuItem
	Friend WithEvents Apresvalue2 As System.Windows.Forms.MenuItem
	Friend WithEvents MaxWithdrawal2 As System.Windows.Forms.MenuItem
	Friend WithEvents interestannuities2 As System.Windows.Forms.MenuItem
	Friend WithEvents PVperiods2 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
	Friend WithEvents PresentValue2 As System.Windows.Forms.MenuItem
	Friend WithEvents InterestSingleValue2 As System.Windows.Forms.MenuItem
	Friend WithEvents PeriodSingleValue2 As System.Windows.Forms.MenuItem
	Friend WithEvents MaxInterest As System.Windows.Forms.MenuItem
	Friend WithEvents MaxPeriods As System.Windows.Forms.MenuItem
	Friend WithEvents FutureValue As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
	Friend WithEvents Meangroup2 As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
	Friend WithEvents VarianceGroup2 As System.Windows.Forms.MenuItem
	Friend WithEvents StdDevGroup2 As System.Windows.Forms.MenuItem
	Friend WithEvents RMSgroup2 As System.Windows.Forms.MenuItem
	Friend WithEvents mediangroup2 As System.Windows.Forms.MenuItem
	Friend WithEvents modegroup2 As System.Windows.Forms.MenuItem
	Friend WithEvents NormalCurve As System.Windows.Forms.MenuItem
#End Region 
#Region "Upgrade Support "
	''' <summary>
	''' Shared, so one reference serves all instances. The constructor assigns it only while it is
	''' Nothing.
	''' </summary>
	Public Shared m_vb6FormDefInstance As Calculator
	''' <summary>
	''' Defaults to False. While it is True, the constructor accepts the next new instance as the
	''' default without using reflection.
	''' </summary>
	Public Shared m_InitializingDefInstance As Boolean
	''' <summary>
	''' Windows Forms requires STAThread, because the clipboard, drag-and-drop and common dialogs
	''' rely on a single-threaded COM apartment.
	''' </summary>
	<STAThread()> Public Shared Sub Main()
		' Application.Run shows the form and blocks in its message loop. Main returns when this
		' form closes.
		System.Windows.Forms.Application.Run(New Calculator)
	End Sub
#End Region 
	Private meencountsqrd As Double
	Private sumfxsqrd As Double
	Private nmusqrd As Double
	Public aaaaaa As String
	Private equation As String
	Private quad As String
	Private c As Double
	Private qda As String
	Private qdb As String
	Private qdc As String
	Private qdd As String
	Private qde As String
	Private ainttog As String
	Private mantissa As Double
	Private rootmantissa As Double
	Private p As Double
	Private pp As Double
	Private pp2 As Double
	Private q As Double
	Private r As Double
	Private cubeA As Double
	Private cubeB As Double
	Private checkX As Double
	Private XX1 As String
	Private XX2 As String
	Private XX3 As String
	Private JJ As Double
	Private JJJ As Double
	Private sd As Double
	Private kfactoral As Double
	Private nkfactoral As Double
	Private factrl As Double
	Private P0 As Double
	Private interst As Double
	Private rent As Double
	Private nyears As Double
	''' <summary>
	''' Short fields hold only -32768 to 32767. With VB's default integer overflow checking, an
	''' assignment or result outside that range raises OverflowException.
	''' </summary>
	Private pn As Short
	Private ii As Short
	Private prin As Double
	Private intt As Double
	Private principal2 As Double
	Private maxloan2 As Double
	Private totalinterest As Double
	Private intgained As Double
	Private FV As Double
	Private WD As Double
	Private tablefactor As Double
	Private KK As Short
	Private displabel As String
	Private quad2 As String
	Private quad3 As String
	Private changeenter As Short
	Private eKC As Short
	Private strqda As String
	Private strqdb As String
	Private strqdc As String
	Private okay As Integer
	Private area As Double
	Private area2 As Double
	Private Xlow As Double
	Private Xhigh As Double
	Private Xwidth As Double
	Private noEventArgs As Object
	Private noSender As Integer
	Private jfact As Double
	Private stuump As Double
	Private displaytext2 As String
	Private goeror As Integer
	Private togle As Integer
	Private togled As Integer
	Private togle2 As Integer
	Private suppress As Integer
	Private suppressed1 As Integer
	Private scrollused As Integer
	Private clicknumber As Integer
	Private noexit As Integer
	Private wiidth As Integer
	Private inck As Integer
	Private cover As Integer
	Private equalsign As Integer
	Private spacer As String = ""
	Private overlongs As Integer
	Private sendover As Integer
	''' <summary>
	''' These five forms are created with each Calculator, right after the base constructor and
	''' before the default-instance logic. Every Calculator therefore owns its own set from the
	''' start.
	''' </summary>
	Private Archiveview1 As New archiveview
	Private EULA1 As New EULA
	Private aboutform3 As New AboutForm2
	Private instruct1 As New Instruct
	Private helpbox1 As New Helpbox
	Private checker As Double
	Private checkerstring As String
	Private response As Integer
	Private answer As Short
	Private PTitem As String
	Private PTlength As Short
	Private striing1 As String
	Private striing2 As String
	Private myfile As String
	Private savver As String
	Private stump As String
	Private store As String
	Private spaces As String
	Private zz As String
	Private opsign As String
	Private striing As String
	Private letter As String
	Private rrr As Short
	Private findletter As Short
	Private findposition As Short
	Private finall As Short
	Private initiall As Short
	Private length As Short
	Private topp As Integer
	Private toppp As Integer
	Private choosename As Short
	Private callanswer1 As Short
	Private callanswer2 As Short
	Private callanswer3 As Short
	Private cllnswr As Short
	Private callanswer As Short
	Private sumXtimesY As Double
	Private goregression As Short
	Private k As Integer
	Private j As Integer
	Private i As Integer
	Private note As String
	Private rgon As Short
	Private replay As Short
	Private replay2 As Short
	Private random As Short
	Private m As Short
	Private iii As Short
	Private showdata As Short
	Private lockout As Short
	Private blocker As Short
	Private degrees As Double
	Private fractionaldegrees As Double
	Private minutes As Double
	Private fractionalminutes As Double
	Private seconds As Double
	Private fractionalseconds As Double
	Private sumX1val As Double
	Private sumX2val As Double
	Private sumY2val As Double
	Private x1bar As Double
	Private x2bar As Double
	Private y2bar As Double
	Private sumX1sqrd As Double
	Private sumX2sqrd As Double
	Private sumX1timesY As Double
	Private sumX2timesY As Double
	Private sumX1timesX2 As Double
	Private sumY2sqrd As Double
	Private stderr As Double
	Private MulCoefDeterm As Double
	Private b1 As Double
	Private b2 As Double
	Private a2 As Double
	Private X1 As Double
	Private X2 As Double
	Private X3 As Double
	Private vv As Short
	''' <summary>
	''' The upper bound is 1005, so each of these arrays has 1006 slots, at indices 0 to 1005. Every
	''' String slot starts as Nothing.
	''' </summary>
	Private Xinput(1005) As String
	Private XXinput As String
	Private Yinput(1005) As String
	Private YYinput As String
	Private X1input(1005) As String
	Private XX1input As String
	Private X2input(1005) As String
	Private XX2input As String
	Private Y2input(1005) As String
	Private YY2input As String
	''' <summary>
	''' Double arrays start zero-filled and use the same 1006-slot bound as the input arrays.
	''' </summary>
	Private meendata(1005) As Double
	Private meddata(1005) As Double
	''' <summary>
	''' Two-dimensional: the first index runs 0 to 2 and the second 0 to 1005, giving 3 by 1006 =
	''' 3018 Doubles, all starting at zero.
	''' </summary>
	Private values(2, 1005) As Double
	Private mode As Double
	Private highcount As Integer
	Private trans As Double
	Private median As Double
	Private months As Double
	Private flip As Short
	Private nn As Double
	Private n As Short
	Private n1 As Short
	Private n2 As Short
	Private fntrap As Double
	Private fntrapc As Double
	Private closekonstant As Short
	Private triganswer As Double
	Private nxtvariable As Double
	Private v As Double
	Private u As Double
	Private eee As Double
	Private samplevariance As Double
	Private samplestddev As Double
	Private samplestats As String
	Private eed As Double
	Private eef As Double
	Private degback As Short
	Private decimalcount As Short
	Private digitcount As Short
	Private firstnumber As Double
	Private firstnumbersquared As Double
	Private secondnumber As Double
	Private DT As Double
	Private firstnumberc As Double
	Private secondnumberc As Double
	Private answerc As Double
	Private operationexecute As Short
	Private operation As String
	Private operationhold As String
	Private eror As Short
	Private finished As Short
	Private opec As Short
	Private listrow As Short
	Private runningtotal As Short
	Private runtotal As Short
	Private runningtotalp As Short
	Private follower As Short
	''' <summary>
	''' An upper bound of 10 gives 11 slots, at indices 0 to 10.
	''' </summary>
	Private memory(10) As String
	Private memmory As Double
	Private peat As Short
	''' <summary>
	''' Holds 10001 string slots, at indices 0 to 10000. The array is allocated with each instance,
	''' but each string stays Nothing until assigned.
	''' </summary>
	Private tapelist(10000) As String
	Private meen As Double
	Private meensqrd As Double
	Private meensqrd2 As Double
	Private sumdeviations As Double
	Private variance As Double
	Private stddev As Double
	Private rw As Integer
	Private directed As Short
	Private closepar As Short
	Private closepare As Short
	Private pplace As Short
	Private opp As Short
	Private memset As Short
	Private getmean As Short
	Private meancount As Double
	Private meencount As Double
	Private carrypast As Double
	Private tapeback As String
	Private scrll As Short
	Private dcount As Short
	Private openforinterest As Short
	Private memread As Short
	Private memred As String
	Private front As String
	Private gg As Short
	Private ythpwr As Short
	Private precent As Short
	''' <summary>
	''' Decimal keeps exact base-10 values, so an amount such as 0.1 carries no binary rounding
	''' error, unlike the Double fields. Mixing Decimal with Double needs a conversion, which Option
	''' Strict Off performs implicitly.
	''' </summary>
	Private principle As Decimal
	Private principal As Decimal
	Private rate_Renamed As Decimal
	Private intervals As Decimal
	Private degree As String
	Private ff As Short
	Private runner As String
	Private runner2 As String
	Private runnervalue As String
	Private decplace As Short
	Private pii As Short
	Private preprint As Short
	Private konstanttrap As Short
	Private standarderror As Double
	Private sumDevsY As Double
	Private dtdt As Short
	Private oppar As Short
	''' <summary>
	''' These six arrays each have an upper bound of 20, so 21 entries at indices 0 to 20. Using
	''' index 21 raises IndexOutOfRangeException.
	''' </summary>
	Private stack(20) As Double
	Private stackrt(20) As Short
	Private stackop(20) As String
	Private stackfirst(20) As Double
	Private stacksecond(20) As Double
	Private stackdigitcount(20) As Short
	Private stackpost As Short
	Private nudge As Short
	''' <summary>
	''' Unassigned Double fields such as these start at 0.0 on each new instance.
	''' </summary>
	Private x As Double
	Private y As Double
	Private a As Double
	Private b As Double
	Private aa As String
	Private bb As String
	Private corCOEF As Double
	Private coefdeterm As Double
	Private coefdeterm2 As Double
	Private sumXval As Double
	Private sumXsqrd As Double
	Private sumYsqrd As Double
	Private sumXtimes As Double
	Private sumYval As Double
	Private xbar As Double
	Private ybar As Double
	Private Xbarsqrd As Double
End Class
