' Declares COM interop types for the Windows shell taskbar: structures laid out for marshalling,
' flag enums, and the ITaskbarList and ITaskbarList2 interfaces bound by their interface GUIDs.
' ITaskbarList2 redeclares its base's methods ahead of its own MarkFullscreenWindow.
Imports System.Runtime.InteropServices
Namespace TaskbarLib
  ' Start Define Types
  <StructLayout(LayoutKind.Sequential, Pack:=4)> _
  Public Structure tagRECT
    Public left As Integer
    Public top As Integer
    Public right As Integer
    Public bottom As Integer
  End Structure

  <StructLayout(LayoutKind.Explicit, Pack:=4)> _
  Public Structure IWinTypes
    ''' <summary>
    ''' Both fields sit at offset 0, so they overlap in one 4-byte slot and writing either changes
    ''' the other.
    ''' </summary>
    <FieldOffset(0)> Public hInproc As Int32
    <FieldOffset(0)> Public hRemote As Int32
  End Structure

  <StructLayout(LayoutKind.Sequential, Pack:=4)> _
  Public Structure RemotableHandle
    Public fContext As Int32
    Public u As IWinTypes
  End Structure

  <StructLayout(LayoutKind.Sequential, Pack:=4)> _
  Public Structure tagTHUMBBUTTON
    Public dwMask As UInt32
    Public iId As UInt32
    Public iBitmap As UInt32
    <MarshalAs(UnmanagedType.IUnknown)> _
    Public hIcon As Object
    ''' <summary>
    ''' ByValArray with SizeConst 260 marshals szTip inline as exactly 260 UInt16 values, so the
    ''' array must hold that many elements.
    ''' </summary>
    <MarshalAs(UnmanagedType.ByValArray, SizeConst:=260)> _
    Public szTip As UInt16()
    Public dwFlags As UInt32
  End Structure

  <Flags()> _
  Public Enum TBPFLAG As Integer
    ''' <summary>
    ''' Zero means no flag is set; the other values are single bits and can be combined.
    ''' </summary>
    TBPF_NOPROGRESS = 0
    TBPF_INDETERMINATE = &H1
    TBPF_NORMAL = &H2
    TBPF_ERROR = &H4
    TBPF_PAUSED = &H8
  End Enum


  <Flags()> _
  Public Enum TBATFLAG As Integer
    TBATF_USEMDITHUMBNAIL = &H1
    TBATF_USEMDILIVEPREVIEW = &H2
  End Enum

  <ComImport(), _
  Guid("56FDF342-FD6D-11D0-958A-006097C9A090"), _
  InterfaceType(ComInterfaceType.InterfaceIsIUnknown)> _
  Public Interface ITaskbarList
    Sub HrInit()
    Sub AddTab(<[In]()> ByVal hwnd As Integer)
    Sub DeleteTab(<[In]()> ByVal hwnd As Integer)
    Sub ActivateTab(<[In]()> ByVal hwnd As Integer)
    Sub SetActivateAlt(<[In]()> ByVal hwnd As Integer)
  End Interface

  <ComImport(), _
  Guid("602D4995-B13A-429B-A66E-1935E44F4317"), _
  InterfaceType(ComInterfaceType.InterfaceIsIUnknown)> _
  Public Interface ITaskbarList2
    Inherits ITaskbarList

    ''' <summary>
    ''' For IUnknown-based COM interfaces, inherited .NET members are left out of the derived
    ''' vtable, so the base methods are repeated here in the same order with Shadows.
    ''' </summary>
    Shadows Sub HrInit()
    Shadows Sub AddTab(<[In]()> ByVal hwnd As Integer)
    Shadows Sub DeleteTab(<[In]()> ByVal hwnd As Integer)
    Shadows Sub ActivateTab(<[In]()> ByVal hwnd As Integer)
    Shadows Sub SetActivateAlt(<[In]()> ByVal hwnd As Integer)

    Sub MarkFullscreenWindow(<[In]()> ByVal hwnd As Integer, <[In]()> ByVal fFullscreen As Integer)

  End Interface
  ' End Define Types


End Namespace
