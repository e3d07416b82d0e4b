Imports System.Collections.Generic
Imports System.Text

''' <summary>
''' Module members are single shared instances for the whole application, so every form reads and
''' writes these same values.
''' </summary>
Module Module1
    Public mErrDesc As New StringBuilder(50)
    Public mModuleConf As New E5KDAQ.MODULE_CONFIG
    Public mid As Short ' module ID(i.e. Device ID)
    Public mE5kerr As Short 'Used for all calls to a E5KDAQ Function 
    'to determine if the call succeeds. the value 0 represents a successful return.
    Public Textlist As New List(Of TextBox)
    Public mDIChannels As Short
    Public mDICounterlist As New List(Of TextBox)
    Public mDOChannels As Short
    Public mCommunicationType As Short

End Module
