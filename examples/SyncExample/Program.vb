Imports System.IO
Imports System.Xml
Imports SynchronizerDataCopyLN

' Does the synchronizer host's part: reads a .sss file into the key collection, calls Initalize,
' loads an XML message file, applies it with UpdateDatabseFromXML and prints the result.
' Usage: SyncExample.exe <file.sss> <message.xml>   (run.sh beside this file creates the database first)
Module Program
    Function Main(ByVal args() As String) As Integer
        Dim oKeys As New Collection
        For Each sLine As String In File.ReadAllLines(args(0))
            Dim iPos As Integer = sLine.IndexOf("=")
            If iPos > 0 AndAlso Not oKeys.Contains(sLine.Substring(0, iPos)) Then
                oKeys.Add(sLine.Substring(iPos + 1), sLine.Substring(0, iPos))
            End If
        Next
        General.g_oStatusCallBack = Sub(oStatus As Hashtable)
                                        For Each sKey As String In oStatus.Keys
                                            Console.WriteLine("Status " & sKey & ": " & oStatus(sKey))
                                        Next
                                    End Sub

        Dim oSync As New XMLToDBUpdate()
        If Not oSync.Initalize(oKeys) Then
            Console.WriteLine("Initalize failed; see SynchronizerDataCopyLN.log beside the program.")
            Return 1
        End If
        Dim oMessage As New XmlDocument()
        oMessage.Load(args(1))
        Dim bResult As Boolean = oSync.UpdateDatabseFromXML(oMessage)
        Console.WriteLine("UpdateDatabseFromXML(" & Path.GetFileName(args(1)) & "): " & bResult)
        Return If(bResult, 0, 2)
    End Function
End Module
