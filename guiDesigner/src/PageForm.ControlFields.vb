' Declares the form's event-bound fields: a context menu, with its items, for each kind of
' designer element (image, text, subpage, input, slider, list, webpage), plus a WPF host, a timer
' and a picture box. Each field is declared WithEvents, so a method in this class with a Handles
' clause on a field is attached to whatever object that field holds at the time. Option Compare
' Binary makes string comparisons in the file case-sensitive.
Option Compare Binary
Option Explicit On
Option Strict On
Imports System.Windows.Forms.MenuItem

Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports System.Drawing.Bitmap
Imports System.Windows
Imports Encoder_MX
Imports PropertyGridEx
Imports GlassButton
Imports Syncfusion.Windows.Forms.Tools

Partial Public Class PageForm

#Region "Windows Code"
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Assigning a new object to any of these WithEvents fields detaches Handles-bound methods from
    ''' the old object and attaches them to the new one. Setting a field to Nothing leaves its
    ''' events with no handler.
    ''' </summary>
    Friend WithEvents cmnuImage As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuImageProperties As System.Windows.Forms.MenuItem
    Friend WithEvents mnuImageLock As System.Windows.Forms.MenuItem
    Friend WithEvents mnuImageDelete As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Text elements get the same Properties, Lock and Delete items as images. Their Copy item,
    ''' mnuTextCopy, is declared further down with the other copy entries.
    ''' </summary>
    Friend WithEvents cmnuText As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuTextProperties As System.Windows.Forms.MenuItem
    Friend WithEvents mnuTextLock As System.Windows.Forms.MenuItem
    Friend WithEvents mnuTextDelete As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' The subpage menu has more entries than the Properties, Lock and Delete set: visibility, size
    ''' matching, state toggle and object count. The generically named MenuItem1 and MenuItem3 that
    ''' follow have names that say nothing of their role.
    ''' </summary>
    Friend WithEvents cmnuSubpage As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuSubpageProperties As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSubpageLock As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSubpageDelete As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSubpageVisible As System.Windows.Forms.MenuItem
    Friend WithEvents mnuMatchSize As System.Windows.Forms.MenuItem
    Friend WithEvents mnuToggleState As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSubpageObjectsNum As System.Windows.Forms.MenuItem
    Friend WithEvents cmnuInput As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuInputProperties As System.Windows.Forms.MenuItem
    Friend WithEvents mnuInputLock As System.Windows.Forms.MenuItem
    Friend WithEvents mnuInputDelete As System.Windows.Forms.MenuItem
    Friend WithEvents mnuMatchSizeGauge As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Besides the common entries, the slider menu has a theme-style item and a size-matching item;
    ''' its simulation item, mnuSliderSim, is declared further down.
    ''' </summary>
    Friend WithEvents cmnuSlider As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuSliderProperties As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSliderThemeStyle As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSliderLock As System.Windows.Forms.MenuItem
    Friend WithEvents mnuMatchSizeSlider As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSliderDelete As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Copy items for each element kind are declared together here, interleaved with generically
    ''' named MenuItem fields. The names alone do not tie a copy item to a particular menu.
    ''' </summary>
    Friend WithEvents mnuButtonCopy As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuObjectsCopy As System.Windows.Forms.MenuItem
    Friend WithEvents mnuObjectsDelete As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuGaugeCopy As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuTextCopy As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuInputCopy As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSliderCopy As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuImageCopy As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' mnuPaste is a single item, not one per element kind.
    ''' </summary>
    Friend WithEvents mnuPaste As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSubpageCopy As System.Windows.Forms.MenuItem
    Friend WithEvents mnuMatchSizeImage As System.Windows.Forms.MenuItem
    Friend WithEvents mnuButtonSim As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSliderSim As System.Windows.Forms.MenuItem
    Friend WithEvents cmnuList As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuListProperties As System.Windows.Forms.MenuItem
    Friend WithEvents mnuListLock As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem12 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuListCopy As System.Windows.Forms.MenuItem
    Friend WithEvents mnuListDelete As System.Windows.Forms.MenuItem
    Friend WithEvents mnuListTester As System.Windows.Forms.MenuItem
    Friend WithEvents mnuMatchTheme As System.Windows.Forms.MenuItem
    Friend WithEvents mnuObjectsToggle As System.Windows.Forms.MenuItem
    Friend WithEvents mnuMultipleButtonSim As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' ElementHost lets a WPF element sit inside this WinForms form. It is the only WPF bridge
    ''' among these fields.
    ''' </summary>
    Friend WithEvents ElementHost1 As System.Windows.Forms.Integration.ElementHost
    ''' <summary>
    ''' A WinForms Timer raises Tick on the UI thread, so a method bound to savestateTimer.Tick can
    ''' use the form's controls directly.
    ''' </summary>
    Friend WithEvents savestateTimer As System.Windows.Forms.Timer
    Friend WithEvents picShadow As System.Windows.Forms.PictureBox
    Friend WithEvents mnuPageTimers As System.Windows.Forms.MenuItem
    Friend WithEvents cmnuWebpage As System.Windows.Forms.ContextMenu
    Friend WithEvents mnuWebpageProperties As System.Windows.Forms.MenuItem
    Friend WithEvents mnuWebpageLock As System.Windows.Forms.MenuItem
#End Region

End Class
