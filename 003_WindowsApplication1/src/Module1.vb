' Holds program-wide shared fields: a module configuration, error code and text buffer, and text
' boxes.
Imports System.Text

Module Module1

    Public mid As Short
    Public mE5kerr As Short
    Public mModuleConf As E5KDAQ.MODULE_CONFIG = New E5KDAQ.MODULE_CONFIG
    ''' <summary>
    ''' Fifty is only the initial capacity; the buffer can grow beyond it.
    ''' </summary>
    Public mErrDesc As StringBuilder = New StringBuilder(50)
    Public mCommunicationType As Short

    Public Textlist As List(Of System.Windows.Forms.TextBox) = New List(Of System.Windows.Forms.TextBox)


End Module
