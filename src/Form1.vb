''' <summary>
''' Computes, for one to three successive raids, how much metal, cristal and deuterium each wave
''' takes (half, then a quarter, then an eighth of the entered amounts) and how many transports of
''' the chosen type are needed to carry it. The amounts can be typed in or pulled from text pasted
''' into Rich by cherch_Click, which also logs the bracketed coordinates to listecoord.txt and shows
''' how often they occur there. The shared field charg must be set by typtrans_SelectedIndexChanged
''' before calcul_Click divides by it, and Form1_Load triggers that handler by selecting an item.
''' The TextChanged handlers check each box and keep calcul enabled only while all four boxes are
''' numeric.
''' </summary>
Public Class Form1

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Capacity of one transport, set from the typtrans item text; it keeps its previous value
    ''' (zero at start) when the text matches none of the three known names.
    ''' </summary>
    Private charg As Integer
    Private posmetal, poscristal, posdeut, fin As Integer
    ''' <summary>
    ''' i is shared as the loop counter by every copying loop in cherch_Click.
    ''' </summary>
    Private i, poscoord, poscoordg As Integer
    Private nbmetal, nbcristal, nbdeut As String

    ''' <summary>
    ''' Setting SelectedIndex raises the SelectedIndexChanged handlers, so this also sets charg and
    ''' clears the wave labels before any calculation.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.nbraid.SelectedIndex = 2
        Me.typtrans.SelectedIndex = 2
    End Sub

    ''' <summary>
    ''' Wave n takes the original amount divided by 2^n, not a share of what is left. Its transport
    ''' count is the ceiling of (wave total - nbvb * 1500) / charg, with a floor of zero. With
    ''' 100000 metal, 50000 cristal, 10000 deuterium, nbvb 0 and charg 25000, wave 1 carries 80000
    ''' and 3.2 rounds up to 4, wave 2 carries 40000 and gives 2, and wave 3 carries 20000 and gives
    ''' 1.
    ''' </summary>
    Private Sub calcul_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles calcul.Click
        If nbraid.Text = 1 Then
            Dim nbvague1 As Integer = sup((((CDbl(metal.Text) / 2 + CDbl(cristal.Text) / 2 + CDbl(deut.Text) / 2)) - (CDbl(nbvb.Text) * 1500)) / (charg))
            ' A large nbvb can make the quotient negative, so zero transports is shown instead.
            If nbvague1 < 0 Then
                nbvague1 = 0
            End If
            vague1.Text = "vague 1 : " + CStr(inf(CDbl(metal.Text) / 2)) + " Metal " + CStr(inf(CDbl(cristal.Text) / 2)) + " Cristal " + CStr(inf(CDbl(deut.Text) / 2)) + " Deuterium, il faut donc au minimum " + CStr(nbvague1) + " " + typtrans.Text + "."
        End If

        If nbraid.Text = 2 Then
            Dim nbvague1 As Integer = sup((((CDbl(metal.Text) / 2 + CDbl(cristal.Text) / 2 + CDbl(deut.Text) / 2)) - (CDbl(nbvb.Text) * 1500)) / (charg))
            If nbvague1 < 0 Then
                nbvague1 = 0
            End If
            vague1.Text = "vague 1 : " + CStr(inf(CDbl(metal.Text) / 2)) + " Metal " + CStr(inf(CDbl(cristal.Text) / 2)) + " Cristal " + CStr(inf(CDbl(deut.Text) / 2)) + " Deuterium, il faut donc au minimum " + CStr(nbvague1) + " " + typtrans.Text + "."
            Dim nbvague2 As Integer = sup((((CDbl(metal.Text) / 4 + CDbl(cristal.Text) / 4 + CDbl(deut.Text) / 4)) - (CDbl(nbvb.Text) * 1500)) / (charg))
            If nbvague2 < 0 Then
                nbvague2 = 0
            End If
            vague2.Text = "vague 2 : " + CStr(inf(CDbl(metal.Text) / 4)) + " Metal " + CStr(inf(CDbl(cristal.Text) / 4)) + " Cristal " + CStr(inf(CDbl(deut.Text) / 4)) + " Deuterium, il faut donc au minimum " + CStr(nbvague2) + " " + typtrans.Text + "."
        End If

        If nbraid.Text = 3 Then
            Dim nbvague1 As Integer = sup((((CDbl(metal.Text) / 2 + CDbl(cristal.Text) / 2 + CDbl(deut.Text) / 2)) - (CDbl(nbvb.Text) * 1500)) / (charg))
            If nbvague1 < 0 Then
                nbvague1 = 0
            End If
            vague1.Text = "vague 1 : " + CStr(inf(CDbl(metal.Text) / 2)) + " Metal " + CStr(inf(CDbl(cristal.Text) / 2)) + " Cristal " + CStr(inf(CDbl(deut.Text) / 2)) + " Deuterium, il faut donc au minimum " + CStr(nbvague1) + " " + typtrans.Text + "."
            Dim nbvague2 As Integer = sup((((CDbl(metal.Text) / 4 + CDbl(cristal.Text) / 4 + CDbl(deut.Text) / 4)) - (CDbl(nbvb.Text) * 1500)) / (charg))
            If nbvague2 < 0 Then
                nbvague2 = 0
            End If
            vague2.Text = "vague 2 : " + CStr(inf(CDbl(metal.Text) / 4)) + " Metal " + CStr(inf(CDbl(cristal.Text) / 4)) + " Cristal " + CStr(inf(CDbl(deut.Text) / 4)) + " Deuterium, il faut donc au minimum " + CStr(nbvague2) + " " + typtrans.Text + "."
            Dim nbvague3 As Integer = sup((((CDbl(metal.Text) / 8 + CDbl(cristal.Text) / 8 + CDbl(deut.Text) / 8)) - (CDbl(nbvb.Text) * 1500)) / (charg))
            If nbvague3 < 0 Then
                nbvague3 = 0
            End If
            vague3.Text = "vague 3 : " + CStr(inf(CDbl(metal.Text) / 8)) + " Metal " + CStr(inf(CDbl(cristal.Text) / 8)) + " Cristal " + CStr(inf(CDbl(deut.Text) / 8)) + " Deuterium, il faut donc au minimum " + CStr(nbvague3) + " " + typtrans.Text + "."
        End If

        ' The harvest total sums the floored share of each wave, and the remainder is the original
        ' minus that sum, rounded up. For 101 metal over three raids, 50 + 25 + 12 = 87 is taken
        ' and 14 is left.
        If nbraid.Text = 1 Then
            vague4.Text = "Recolte totale : " + CStr(inf(CDbl(metal.Text) / 2)) + " Metal, " + CStr(inf(CDbl(cristal.Text) / 2)) + " Cristal, " + CStr(inf(CDbl(deut.Text) / 2)) + " Deuterium. Il reste " + CStr(sup(CDbl(metal.Text) - inf(CDbl(metal.Text) / 2))) + " M, " + CStr(sup(CDbl(cristal.Text) - inf(CDbl(cristal.Text) / 2))) + " C, " + CStr(sup(CDbl(deut.Text) - inf(CDbl(deut.Text) / 2))) + " D."
        End If
        If nbraid.Text = 2 Then
            vague4.Text = "Recolte totale : " + CStr(inf(CDbl(metal.Text) / 2) + inf(CDbl(metal.Text) / 4)) + " Metal, " + CStr(inf(CDbl(cristal.Text) / 2) + inf(CDbl(cristal.Text) / 4)) + " Cristal, " + CStr(inf(CDbl(deut.Text) / 2) + inf(CDbl(deut.Text) / 4)) + " Deuterium. Il reste " + CStr(sup(CDbl(metal.Text) - (inf(CDbl(metal.Text) / 2) + inf(CDbl(metal.Text) / 4)))) + " M, " + CStr(sup(CDbl(cristal.Text) - (inf(CDbl(cristal.Text) / 2) + inf(CDbl(cristal.Text) / 4)))) + " C, " + CStr(sup(CDbl(deut.Text) - (inf(CDbl(deut.Text) / 2) + inf(CDbl(deut.Text) / 4)))) + " D."
        End If
        If nbraid.Text = 3 Then
            vague4.Text = "Recolte totale : " + CStr(inf(CDbl(metal.Text) / 2) + inf(CDbl(metal.Text) / 4) + inf(CDbl(metal.Text) / 8)) + " Metal, " + CStr(inf(CDbl(cristal.Text) / 2) + inf(CDbl(cristal.Text) / 4) + inf(CDbl(cristal.Text) / 8)) + " Cristal, " + CStr(inf(CDbl(deut.Text) / 2) + inf(CDbl(deut.Text) / 4) + inf(CDbl(deut.Text) / 8)) + " Deuterium. Il reste " + CStr(sup(CDbl(metal.Text) - (inf(CDbl(metal.Text) / 2) + inf(CDbl(metal.Text) / 4) + inf(CDbl(metal.Text) / 8)))) + " M, " + CStr(sup(CDbl(cristal.Text) - (inf(CDbl(cristal.Text) / 2) + inf(CDbl(cristal.Text) / 4) + inf(CDbl(cristal.Text) / 8)))) + " C, " + CStr(sup(CDbl(deut.Text) - (inf(CDbl(deut.Text) / 2) + inf(CDbl(deut.Text) / 4) + inf(CDbl(deut.Text) / 8)))) + " D."
        End If
    End Sub

    ''' <summary>
    ''' Ceiling built on Int, which floors toward negative infinity: sup(3.2) = -Int(-3.2) = 4, and
    ''' sup(-0.5) = 0.
    ''' </summary>
    Private Function sup(ByVal num As Double) As Double
        sup = -Int(-num)
    End Function

    ''' <summary>
    ''' Floor toward negative infinity: inf(2.9) = 2 and inf(-2.5) = -3.
    ''' </summary>
    Private Function inf(ByVal num As Double) As Double
        inf = Int(num)
    End Function

    Private Sub metal_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles metal.TextChanged
        ' An empty box raises no warning. An empty or numeric value enables the cristal box, so
        ' the boxes unlock in the order metal, cristal, deut.
        If IsNumeric(metal.Text) = False And metal.Text <> "" Then
            MsgBox("Uniquement des chiffres svp", , "Attention")
        Else
            cristal.Enabled = True
        End If

        ' The button is enabled only while the three amounts and Vb all hold numbers.
        If IsNumeric(metal.Text) And IsNumeric(cristal.Text) And IsNumeric(deut.Text) And IsNumeric(nbvb.Text) Then
            calcul.Enabled = True
        Else
            calcul.Enabled = False
        End If
    End Sub

    Private Sub cristal_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cristal.TextChanged
        If IsNumeric(cristal.Text) = False And cristal.Text <> "" Then
            MsgBox("Uniquement des chiffres svp", , "Attention")
        Else
            deut.Enabled = True
        End If

        If IsNumeric(metal.Text) And IsNumeric(cristal.Text) And IsNumeric(deut.Text) And IsNumeric(nbvb.Text) Then
            calcul.Enabled = True
        Else
            calcul.Enabled = False
        End If
    End Sub

    Private Sub deut_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles deut.TextChanged
        If IsNumeric(deut.Text) = False And deut.Text <> "" Then
            MsgBox("Uniquement des chiffres svp", , "Attention")
        End If
        If IsNumeric(metal.Text) And IsNumeric(cristal.Text) And IsNumeric(deut.Text) And IsNumeric(nbvb.Text) Then
            calcul.Enabled = True
        Else
            calcul.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' calcul_Click writes only the labels for the chosen number of raids, so clearing here stops
    ''' results from a larger earlier choice from lingering.
    ''' </summary>
    Private Sub nbraid_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nbraid.SelectedIndexChanged
        vague1.Text = ""
        vague2.Text = ""
        vague3.Text = ""
        vague4.Text = ""
    End Sub

    Private Sub typtrans_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles typtrans.SelectedIndexChanged
        ' Matching is on the displayed item text, so an item with any other text leaves charg
        ' unchanged.
        If typtrans.Text = "Recycleurs" Then
            charg = 20000
        End If
        If typtrans.Text = "Transports lourds" Then
            charg = 25000
        End If
        If typtrans.Text = "Transports légers" Then
            charg = 5000
        End If
    End Sub

    ''' <summary>
    ''' Fills metal, cristal and deut from pasted text by character positions around their labels,
    ''' and counts how often the bracketed coordinates have been searched.
    ''' </summary>
    Private Sub cherch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cherch.Click
        leprog.Visible = False
        fois.Visible = False

        ' Find returns -1 when the word is absent, and a match at index 0 is also treated as
        ' absent. fin ends the deuterium text just before Énergie, or at the end of the text.
        If Rich.Find("Énergie") > 0 Then
            fin = Rich.Find("Énergie", RichTextBoxFinds.NoHighlight)
        Else
            fin = Rich.TextLength
        End If

        If Rich.Find("[") > 0 Then
            Dim nb As String
            Dim line As String
            coord.Text = ""
            ' Find is 0-based and Mid is 1-based, so Find + 2 is the first character after "[" and
            ' Find("]") is the last one before "]". For "ab[1:2]", "[" is at 2 and "]" is at 6, so
            ' Mid positions 4 to 6 give "1:2".
            poscoord = Rich.Find("[") + 2
            poscoordg = Rich.Find("]")
            For i = poscoord To poscoordg
                coord.Text = coord.Text + Mid(Rich.Text, i, 1)
            Next
            ' Print writes no line end of its own, so CR LF is added. File number 100 is reused
            ' for the read below, so it must be closed in between.
            FileOpen(100, "listecoord.txt", OpenMode.Append)
            Print(100, coord.Text + vbCr + vbLf)
            FileClose(100)

            ' The entry just appended is read back as well, so a match includes this search. nb is
            ' a String, so each + 1 converts it to a number and back, and count stays empty if
            ' nothing matches.
            FileOpen(100, "listecoord.txt", OpenMode.Input)
            Do Until EOF(100)
                Input(100, line)
                If line = coord.Text Then
                    nb = nb + 1
                End If
            Loop
            FileClose(100)

            count.Text = nb

            leprog.Visible = True
            fois.Visible = True
        End If

        If Rich.Find("Métal") > 0 And Rich.Find("Cristal") > 0 Then
            nbmetal = ""
            ' Mid is 1-based and Find 0-based, so Find + word length + 3 is the first character after
            ' the word, ":" and a tab: Métal uses 5 + 3, while Cristal (7 + 2) and Deutérium (9 + 2)
            ' start on the tab, which CDbl accepts. The end stops two characters before the next word.
            posmetal = Rich.Find("Métal") + 8
            poscristal = Rich.Find("Cristal") - 1
            For i = posmetal To poscristal
                nbmetal = nbmetal + Mid(Rich.Text, i, 1)
            Next
            ' Assigning the value raises metal_TextChanged, which checks it and enables the next
            ' box.
            metal.Text = CDbl(nbmetal)
        End If

        ' Find without MatchCase ignores case, so this lowercase search finds the same label as
        ' Deutérium below.
        If Rich.Find("Cristal") > 0 And Rich.Find("deutérium") > 0 Then
            nbcristal = ""
            poscristal = Rich.Find("Cristal") + 9
            posdeut = Rich.Find("deutérium") - 1
            For i = poscristal To posdeut
                nbcristal = nbcristal + Mid(Rich.Text, i, 1)
            Next
            cristal.Text = CDbl(nbcristal)
        End If

        If Rich.Find("Deutérium") > 0 Then
            nbdeut = ""
            posdeut = Rich.Find("Deutérium") + 11
            ' The loop copies up to Mid position fin, which is the character just before Énergie.
            ' When fin is TextLength, the copy runs to the last character.
            For i = posdeut To fin
                nbdeut = nbdeut + Mid(Rich.Text, i, 1)
            Next
            deut.Text = CDbl(nbdeut)
        End If
    End Sub

    ''' <summary>
    ''' Clears only the paste and the coordinate display. The amount boxes and listecoord.txt keep
    ''' their contents.
    ''' </summary>
    Private Sub vid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vid.Click
        Rich.Text = ""
        coord.Text = ""
        count.Text = ""
        leprog.Visible = False
        fois.Visible = False
    End Sub

    Private Sub purge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles purge.Click
        ' Output mode truncates the file, so this empties the coordinate log and counts restart
        ' from the next search. FileClose with no argument closes every open file number.
        FileOpen(100, "listecoord.txt", OpenMode.Output)
        Print(100, "")
        FileClose()
    End Sub

    Private Sub nbvb_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nbvb.TextChanged
        If IsNumeric(nbvb.Text) = False And nbvb.Text <> "" Then
            MsgBox("Uniquement des chiffres svp", , "Attention")
        End If
        ' The same four-box check appears in each TextChanged handler, so the button state is
        ' correct whichever box changed last.
        If IsNumeric(metal.Text) And IsNumeric(cristal.Text) And IsNumeric(deut.Text) And IsNumeric(nbvb.Text) Then
            calcul.Enabled = True
        Else
            calcul.Enabled = False
        End If
    End Sub
End Class
