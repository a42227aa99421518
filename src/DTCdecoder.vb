' Looks up diagnostic trouble codes: GetCodeSynt classifies a five-character code from its
' characters alone, while GetCodeDesc and GetDTCList read TroubleCodes.dtc from the application
' directory. Every line of that table is stored scrambled by EncryptString, and readers pass each
' line through DecryptString. They require the first line to equal the header that FileEnc writes,
' then split each record at its first '#' into code and description. FileEnc builds such a table
' from a plain file, so it must run before either reader can find anything. GetDTCList also
' refills the shared CODEAC collection, and GetCodeDesc leaves its record count in dtcounter.
Imports System.IO ' this is the .net library routines for handling input/output.
Imports System.Text.Encoding


Module DTCdecoder
    'Membri
    Public CODEAC As New System.Windows.Forms.AutoCompleteStringCollection
    Public DTCPointer As Integer = 1
    ''' <summary>
    ''' Set by GetCodeDesc to the number of non-empty records read before the search stopped, with
    ''' the matching record included.
    ''' </summary>
    Public dtcounter As Integer = 0
    'Funzioni
    Public Function GetCodeSynt(ByVal CODE As String) As String
        Dim CODESystem As String, _
            CODESkind As String, _
            CODESubsystem As String
        Dim UnitAndSys As Char,
            SystemType As Char,
            SubSystem As Char,
            FaultCode1 As Char,
            Occurence As Char

        ' Only the length is checked. For example, "P0301" gives Powertrain, Generic and Ignition
        ' or Misfire, and its fourth and fifth characters appear only in the echoed code.
        If Len(CODE) = 5 Then
            UnitAndSys = Mid(CODE, 1, 1)                'Unit (Engine or Automatic Transmission) & System
            SystemType = Mid(CODE, 2, 1)                'Trouble Code Type    
            SubSystem = Mid(CODE, 3, 1)                 'Subsystem
            FaultCode1 = Mid(CODE, 4, 1)                'Fault Code 1
            Occurence = Mid(CODE, 5, 1)                 'Occurence

            'Chek Unit e System
            CODESystem = "Unknow"
            ' A second character other than 0 or 1 matches no case and keeps this default.
            CODESkind = "Unknow"
            CODESubsystem = "Unknow"

            'DTCUNITS
            Select Case UnitAndSys
                Case "P"c
                    CODESystem = "Powertrain"
                Case "C"c
                    CODESystem = "Chassis"
                Case "B"c
                    CODESystem = "Body"
                Case "U"c
                    CODESystem = "Network"
                Case Else
                    CODESystem = "Unknow system"
            End Select
            'CODEKIND
            Select Case SystemType
                Case "0"c
                    CODESkind = "Generic"
                Case "1"c
                    CODESkind = "Enhanced (manufacturer specific)"
            End Select
            'SubSystems
            Select Case SubSystem
                Case "1"c
                    CODESubsystem = "Emission Management (Fuel or Air)"
                Case "2"c
                    CODESubsystem = "Injector Circuit (Fuel or Air)"
                Case "3"c
                    CODESubsystem = "Ignition or Misfire"
                Case "4"c
                    CODESubsystem = "Emission Control "
                Case "5"c
                    CODESubsystem = "Vehicle Speed & Idle Control"
                Case "6"c
                    CODESubsystem = "Computer and Output Circuits"
                Case "7"c
                    CODESubsystem = "Transmission"
                Case "8"c
                    CODESubsystem = "Transmission"
                Case "9"c
                    CODESubsystem = "SAE Reserved"
                Case "0"c
                    CODESubsystem = "SAE Reserved"
                Case Else
                    CODESubsystem = "Unknow subsystem"
            End Select
            ' The parts are joined with CRLF and indented with '- markers, which draws a small
            ' tree under the code.
            Return CODE & vbCrLf & CODESystem & vbCrLf & "  '-" & CODESkind & vbCrLf & "     '-" & CODESubsystem
        Else
            Return "DTC syntax error!"
        End If

    End Function
    Public Function GetCodeDesc(ByVal CODE As String) As String
        Dim dtctable As String = My.Application.Info.DirectoryPath & "\TroubleCodes.dtc"
        Dim DTCDescription As String = ""

        'From dtc file search description 
        Dim DTCRec As String, _
            GetVal As String()

        dtcounter = 0
        Try
            Dim DTCfile As New StreamReader(dtctable, System.Text.Encoding.GetEncoding(1252))
            If CODE = "" Then

            Else
                ' The first line must decrypt to the header, and the line after it is read and
                ' discarded, so that line is never matched.
                DTCRec = DecryptString(DTCfile.ReadLine) ' Reads line from the file
                DTCfile.ReadLine()
                If DTCRec = "#DEC2001 DTC Module" Then

                    ' The loop ends at the first match, or when DecryptString yields Nothing at
                    ' the end of the file or on a line that is not Base64. In VB, a Nothing string
                    ' compares equal to an empty one.
                    Do While DTCRec <> Nothing And DTCDescription = ""
                        Try
                            DTCRec = DecryptString(DTCfile.ReadLine)
                            Try
                                ' A limit of 2 splits only at the first '#', so "P0301#Misfire #
                                ' cyl 1" gives the code "P0301" and the description "Misfire # cyl
                                ' 1".
                                GetVal = Split(DTCRec, "#", 2, CompareMethod.Text)
                                ' The end marker and empty lines are neither matched nor counted.
                                If DTCRec <> "#END" And DTCRec <> "" Then
                                    If GetVal(0) = CODE Then
                                        DTCDescription = GetVal(1)
                                    End If
                                    dtcounter += 1
                                End If
                            Catch
                            End Try
                        Catch

                        End Try
                    Loop
                Else
                    MsgBox("Sorry not valid troublr codes file", MsgBoxStyle.Critical)
                End If
            End If
            DTCfile.Close()
            DTCfile = Nothing

        Catch

        End Try

        ' An empty CODE, or any failure to open or read the table, leaves the empty string to be
        ' returned.
        Return DTCDescription
    End Function
    Public Function GetDTCList() As ArrayList
        Dim GDesc As New ArrayList
        Dim dtctable As String = My.Application.Info.DirectoryPath & "\TroubleCodes.dtc"

        'From dtc file search description 
        Dim DTCRec As String, _
            GetVal As String()
        Try
            Dim DTCfile As New StreamReader(dtctable, System.Text.Encoding.GetEncoding(1252))
            DTCRec = DecryptString(DTCfile.ReadLine) ' Reads line from the file
            DTCfile.ReadLine()
            If DTCRec = "#DEC2001 DTC Module" Then
                ' The autocomplete list is rebuilt only after the header checks out, so a file
                ' with a wrong header keeps the previous codes.
                CODEAC.Clear()
                Do While DTCRec <> Nothing
                    Try
                        DTCRec = DecryptString(DTCfile.ReadLine)
                        Try
                            GetVal = Split(DTCRec, "#", 2, CompareMethod.Text)
                            If DTCRec <> "#END" And DTCRec <> "" Then
                                ' Each entry is the split String array: the code, then the
                                ' description, or just the code when the line has no '#'.
                                GDesc.Add(GetVal)
                                CODEAC.Add(GetVal(0))
                            End If
                        Catch
                        End Try
                    Catch

                    End Try
                Loop
            Else
                MsgBox("Sorry not valid troublr codes file", MsgBoxStyle.Critical)
            End If

            DTCfile.Close()
            DTCfile = Nothing
        Catch

        End Try

        Return GDesc
    End Function
    Public Sub FileEnc(ByVal infile As String, ByVal outfile As String)
        ' Both names are relative to the application directory, which is the same folder the
        ' readers open.
        Dim dtctable As String = My.Application.Info.DirectoryPath & "\" & infile
        Dim dtctableOut As String = My.Application.Info.DirectoryPath & "\" & outfile

        Dim DTCRec As String
        Try
            Dim DTCfile As New StreamReader(dtctable, System.Text.Encoding.GetEncoding(1252))
            Dim DTCfileOut As New StreamWriter(dtctableOut)
            ' The header is written first, because the readers test the first line against it.
            DTCfileOut.WriteLine(EncryptString("#DEC2001 DTC Module"))
            Do
                Try
                    DTCRec = DTCfile.ReadLine
                    Try
                        ' A blank input line is skipped: the readers stop at a blank line.
                        If DTCRec <> Nothing Then DTCfileOut.WriteLine(EncryptString(DTCRec))
                    Catch

                    End Try
                Catch

                End Try
            Loop Until DTCRec Is Nothing

            DTCfile.Close()
            DTCfile = Nothing
            ' Closing the writer flushes the last lines to disk.
            DTCfileOut.Close()

        Catch

        End Try


    End Sub
    ' Table file lines: Windows-1252 bytes XORed with DTCKey, written as Base64.
    Private ReadOnly DTCKey As Byte() = ASCII.GetBytes("DEC2001")
    Public Function EncryptString(ByVal Text As String) As String
        ' Windows-1252 keeps one byte per character, so each character lines up with one key
        ' position.
        Return System.Convert.ToBase64String(DTCXor(GetEncoding(1252).GetBytes(Text)))
    End Function
    ' The end of the file (Nothing) or a line that is not Base64 gives Nothing.
    Public Function DecryptString(ByVal Text As String) As String
        Try
            ' These are the same steps as EncryptString run backwards, because XOR with the same
            ' key undoes itself.
            Return GetEncoding(1252).GetString(DTCXor(System.Convert.FromBase64String(Text)))
        Catch
            Return Nothing
        End Try
    End Function
    Private Function DTCXor(ByVal Data As Byte()) As Byte()
        For I As Integer = 0 To Data.Length - 1
            ' The array is changed in place and returned. The key repeats every seven bytes, so
            ' byte 8 uses key byte 1.
            Data(I) = Data(I) Xor DTCKey(I Mod DTCKey.Length)
        Next
        Return Data
    End Function
End Module
