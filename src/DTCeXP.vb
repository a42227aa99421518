' Windows form for browsing and decoding DTC codes: on load it fetches the code list and the
' autocomplete source, then buttons, the mouse wheel and validation all move or use DTCPointer.
' Every display path ends in loadcode, which fills the syntax and description fields from the text
' in dtc. loadcode can also move DTCPointer to match a typed code, so browsing continues from that
' code.
Imports DTCeXPlorer.DTCdecoder
Imports System.ComponentModel

Public Class DTCeXP
    ''' <summary>
    ''' Each element is an array whose first item is the code text; it is filled once in the Load
    ''' handler, before any browsing handler runs.
    ''' </summary>
    Private DTCArray As ArrayList

    Private Sub DTCeXP_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        dtc.Text = "Insert DTC here.."
        desc.Text = "Welcome!"

        DTCArray = GetDTCList()
        dtc.AutoCompleteCustomSource = DTCdecoder.CODEAC
        dtcsum.Text = DTCArray.Count & " DTC in database."
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        dtcsum2.Text = ""
        loadcode()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Moves forward, stopping at the last index.
        If DTCPointer < DTCArray.Count - 1 Then
            DTCPointer += 1
        End If
        dbref()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If DTCPointer > 0 Then
            DTCPointer -= 1
        End If
        dbref()
    End Sub
    Sub dbref()
        ' Any error, such as an empty table, is swallowed and the fields keep their previous text.
        Try
            ' Reads the row at DTCPointer; an out-of-range pointer raises an error that the Catch
            ' swallows.
            Dim dbRow As Array = DTCArray(DTCPointer)
            dtc.Text = dbRow(0)
            loadcode()
            ' Runs after loadcode, so the label shows the pointer as loadcode left it.
            dtcsum2.Text = "DTC(" & DTCPointer & ") " & dbRow(0)
        Catch
        End Try
    End Sub
    Sub loadcode()
        If dtc.Text <> "" Then
            codesynt.Text = GetCodeSynt(dtc.Text)
            desc.Text = GetCodeDesc(dtc.Text)
            If desc.Text <> "" Then
                ' A found description moves the pointer to dtcounter minus one, so the next and
                ' previous buttons continue from the looked-up code.
                DTCPointer = dtcounter - 1
            Else
                desc.Text = ""
            End If
        Else
            dtc.Text = "Please insert DTC here.."
            desc.Text = "Insert the code before please.."
        End If

    End Sub
    Private Sub dtc_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtc.KeyPress
    End Sub


    Private Sub dtc_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dtc.MouseWheel
        Try
            ' One notch forward gives a Delta of 120, and 120 divided by 120 is +1; one notch back
            ' gives -1.
            DTCPointer = DTCPointer + e.Delta / System.Windows.Forms.SystemInformation.MouseWheelScrollDelta
            If DTCPointer < 0 Then DTCPointer = 0
            If DTCPointer > DTCArray.Count - 1 Then DTCPointer = DTCArray.Count - 1
            dbref()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Leaving the field reruns the lookup and clears the position label.
    ''' </summary>
    Private Sub dtc_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dtc.Validating
        dtcsum2.Text = ""
        loadcode()
    End Sub

    Private Sub dtc_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtc.TextChanged

    End Sub

    Private Sub dtc_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtc.Validated

    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The exact text "ENCRY" sends a console prompt and read instead of doing a lookup.
        If dtc.Text = "ENCRY" Then
            Console.WriteLine("Digita il tuo nome, please:") 'prompt
            Dim strName As String = Console.ReadLine() ' qui vengono acquisiti i dati immessi dell'utente.
            Console.WriteLine("Ciao {0}, come va?", strName) ' qui la riga d'uscita con quello che ha immesso l'utente
        Else
            loadcode()
        End If

    End Sub
End Class
