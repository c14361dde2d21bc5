''' <summary>
''' Reads the installed solution (patch level) from the `Solution` value under a fixed
''' `HKEY_LOCAL_MACHINE` subkey, using the managed `Microsoft.Win32.Registry` API. The Win32
''' constants and `Declare` entry points beside it are private to the module and are not called by
''' `GetPatchLevelFromRegistry`.
''' </summary>
Friend Module ModAPI
  Private Const HKEY_LOCAL_MACHINE As Integer = &H80000002
  Private Const KEY_READ As Integer = &H20019
  Private Const REG_SZ As Short = 1
  Private Const REG_EXPAND_SZ As Short = 2
  Private Const REG_BINARY As Short = 3
  Private Const REG_DWORD As Short = 4
  Private Const REG_MULTI_SZ As Short = 7
  Private Const ERROR_MORE_DATA As Short = 234

  Private Declare Function RegOpenKeyEx Lib "advapi32.dll" Alias "RegOpenKeyExA" (ByVal hKey As Integer, ByVal lpSubKey As String, ByVal ulOptions As Integer, ByVal samDesired As Integer, ByRef phkResult As Integer) As Integer

  Private Declare Function RegQueryValueEx Lib "advapi32.dll" Alias "RegQueryValueExA" (ByVal hKey As Integer, ByVal lpValueName As String, ByVal lpReserved As Integer, ByRef lpType As Integer, ByRef lpData As Byte, ByRef lpcbData As Integer) As Integer

  Private Declare Function RegCloseKey Lib "advapi32.dll" (ByVal hKey As Integer) As Integer

  Private Declare Sub CopyMemory Lib "kernel32" Alias "RtlMoveMemory" (ByRef dest As String, ByRef source As String, ByVal numBytes As Integer)

  '-------------------------------------------------------------------------------
  'Function Name          : modAPI.GetPatchLevelFromRegistry
  'Function Type          : Function
  'Purpose                : This method reads the installed solution (patch level)
  '                         from the registry.
  '------------------------------------------------------------------------------

  Public Function GetPatchLevelFromRegistry() As String
    Dim registryKey As Microsoft.Win32.RegistryKey
    Dim strPatchLevel As String
    ' Passing `False` opens the key read-only, and `OpenSubKey` returns `Nothing` when the key
    ' does not exist.
    registryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\DORVODOR Global\DORVODOR Service Synchronizer", False)
    ' With `?.`, a missing key skips the read instead of throwing. `CStr` turns a non-string value
    ' such as a DWORD into its text form.
    strPatchLevel = CStr(registryKey?.GetValue("Solution"))
    registryKey?.Close()
    Return strPatchLevel
  End Function

End Module
