' Holds Form1's controls, menu items, dialog and form-level state, and builds and tears down the
' form. Every control, menu item, combo box and dialog is a Friend WithEvents field, so event
' handlers can bind to them with Handles clauses and other code in the assembly can reach them
' directly. Beside them sit plain state fields: string arrays, counters and marker strings that
' keep their values between event calls for as long as the form lives. The constructor runs after
' the field initializers, such as the one for TrRsString, and then builds the controls through
' InitializeComponent. Dispose releases the components container first and then hands off to the
' base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are WithEvents, assigning a new object to one moves every Handles-bound
    ''' handler from the old instance to the new one. Setting a field to Nothing detaches those
    ''' handlers.
    ''' </summary>
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents letters As System.Windows.Forms.Panel
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents letterCrsp As System.Windows.Forms.Panel
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    ''' <summary>
    ''' OpenFileDialog1 is a component rather than a child control, so it is not in the form's
    ''' Controls collection and is not disposed along with the other controls.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FilesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextConversionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextMsgDesignToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents ControlsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HtmLongPageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HtmDocLinksToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents İmageAddressAddToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LinkAddressAddToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HtmLinkAddBulmaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LinkDüzeltmeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MessagesMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextasciiWToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents ngMenuItems As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents DirFileOperationsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FiledivisionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FilesRegulationsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RenameFilesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LinkRegulationsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HtmConvertToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TitleLinksMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PtitleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TotopToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TitleLinksToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FilesRegulationsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents titlePlaceFinderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RichTextControlToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CustomLetterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RichTextBox2 As System.Windows.Forms.RichTextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents ActionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TitleDeselectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AppStartUpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents YawYauToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MiyekiznakToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents YoyudjToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents WebSitesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WikiPediaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AsAlanToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KamaturToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WebPageSaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The two ToolStripComboBox fields live inside menu items rather than on the form surface, so
    ''' their Text and SelectedItem are read through these fields and not through the form's
    ''' Controls collection.
    ''' </summary>
    Friend WithEvents WebSiteToolStripComboBox As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents homeButton As System.Windows.Forms.Button
    Friend WithEvents saveButton As System.Windows.Forms.Button
    Friend WithEvents outButton As System.Windows.Forms.Button
    Friend WithEvents convertButton As System.Windows.Forms.Button
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents YaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TablePageLinksToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WebBrowserToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RusRusToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KrçKrçToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TableColumsToolStripComboBox As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents DosyadanAlToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RegistryResetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' turk and rus are declared without a size, so they stay Nothing until something assigns them.
    ''' Reading Length or indexing them before then throws NullReferenceException.
    ''' </summary>
    Dim turk As String()
    Dim rus As String()
    ''' <summary>
    ''' This is the only state field with an initializer. It holds four elements, so valid indexes
    ''' run from 0 to 3, and it is filled before the constructor body calls InitializeComponent.
    ''' </summary>
    Dim TrRsString As String() = {"s", "t", "m", "t"}
    ''' <summary>
    ''' öncekiString starts as Nothing rather than an empty string. Calling an instance method such
    ''' as Length or Substring on it before assignment throws, although VB's = operator treats
    ''' Nothing as equal to "".
    ''' </summary>
    Dim öncekiString As String
    ''' <summary>
    ''' uzunlukLong is a 64-bit Long that starts at 0. Storing it into one of the Integer fields
    ''' below throws OverflowException once it passes Integer.MaxValue (2147483647).
    ''' </summary>
    Dim uzunlukLong As Long
    ''' <summary>
    ''' webbrowserKontrol and areaSize are 32-bit Integers that start at 0 when the form is created
    ''' and are never reset here.
    ''' </summary>
    Dim webbrowserKontrol As Integer
    Dim areaSize As Integer
    ''' <summary>
    ''' Both names on this line are Integer, because a single As clause applies to every name before
    ''' it. Each starts at 0.
    ''' </summary>
    Dim başlıkUzunluğu, anaBaşlıkİşareti As Integer
    ''' <summary>
    ''' işaretYerBulucu starts as Nothing, so the same null rules as for öncekiString apply until it
    ''' is assigned.
    ''' </summary>
    Dim işaretYerBulucu As String

    ''' <summary>
    ''' The constructor has no parameters. Field initializers have already run when
    ''' InitializeComponent is called here, so code placed after that call can use both the fields
    ''' and the controls.
    ''' </summary>
    Sub New()

        ' Bu çağrı, Form Tasarımcısı için gereklidir.
        InitializeComponent()

        ' InitializeComponent() çağrısından sonra başlangıç kodlarını ekleyin.

    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes MyBase.Dispose run even when components.Dispose throws, so the
        ' form's window handle and child controls are still released.
        Try
            ' When disposing is False, the call comes from the finalizer, and the managed
            ' components must not be touched. components is also Nothing when the form holds no
            ' container-managed component, and this check skips both cases.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base Form.Dispose disposes every control in the Controls collection and destroys
            ' the window handle. Controls that are not in that collection, such as menu items and
            ' the dialog, depend on the components container or on their owning menu instead.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
