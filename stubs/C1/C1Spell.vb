' Stand-in for ComponentOne C1Spell: checks the words of a control's text against Debian's word
' list (/usr/share/dict/words, package wamerican), lists the unknown words to the user and returns
' how many there were. Words in capitals (acronyms) are not checked; nothing is corrected.
Imports System.Drawing
Imports System.Windows.Forms

Namespace C1.Win.C1Spell

    Public Class SpellDialogProperties
        Public Property Font As Font
        Public Property Location As Point
        Public Property Title As String = "Spelling Check"
    End Class

    Public Class C1Spell
        Inherits System.ComponentModel.Component

        Friend Const WordListFile As String = "/usr/share/dict/words"
        Private Shared sWords As HashSet(Of String)
        Public Property CustomDictFiles As String()
        Public Property DialogChangedWord As String = ""
        Public ReadOnly Property DialogProp As New SpellDialogProperties()
        Public Property IntegerTag As Integer
        Public Property MainDictFile As String = ""
        Public Property Tag As Object
        Public Property UnderlineColor As Color = Color.Red

        ' Returns the number of unknown words found in the control's text (0 if all are known).
        Public Function CheckControl(ByVal ctl As Control) As Integer
            If sWords Is Nothing Then
                sWords = New HashSet(Of String)(System.IO.File.ReadLines(WordListFile), StringComparer.OrdinalIgnoreCase)
            End If
            Dim unknown As New List(Of String)
            For Each m As System.Text.RegularExpressions.Match In System.Text.RegularExpressions.Regex.Matches(If(ctl.Text, ""), "[A-Za-z]+(?:'[A-Za-z]+)*")
                Dim w As String = m.Value
                If w.Length > 1 AndAlso w.ToUpperInvariant() = w Then Continue For
                If sWords.Contains(w) OrElse (w.EndsWith("'s", StringComparison.OrdinalIgnoreCase) AndAlso sWords.Contains(w.Substring(0, w.Length - 2))) Then Continue For
                unknown.Add(w)
            Next
            If unknown.Count > 0 Then
                Dim distinct As List(Of String) = unknown.Distinct(StringComparer.OrdinalIgnoreCase).ToList()
                MessageBox.Show(If(ctl.FindForm(), Nothing), "Words not in the dictionary (" & unknown.Count & "):" & vbCrLf & vbCrLf & String.Join(vbCrLf, distinct),
                                DialogProp.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            Return unknown.Count
        End Function
    End Class

End Namespace
