' Inverts an NX 2 settings file, in which the filter chain is stored as XML-escaped text inside an
' outer XML document. Open reads the file into the shared fileContents, flips each baseFill value
' and every isPlus flag, then unescapes the text and puts one tag on each line. Save depends on
' that layout: it strips the outer wrapper, re-escapes the text, wraps it in a fresh header and
' writes it to a new file. Save is only enabled after a successful Open.
Imports System.IO

Public Class Nx2set
    ''' <summary>
    ''' Holds the working text between Open and Save. Save rewrites it in place.
    ''' </summary>
    Private fileContents As String
    Private Sub ButtonOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpen.Click
        Static openPath As String = ""
        Dim OpenFileDialog1 As OpenFileDialog = New OpenFileDialog
        OpenFileDialog1.InitialDirectory = openPath
        OpenFileDialog1.Filter = "NX 2 settings |*.set"
        OpenFileDialog1.FilterIndex = 1
        OpenFileDialog1.RestoreDirectory = True
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Try
                btnOpen.Enabled = False
                btnSave.Enabled = False
                tbxSave.Enabled = False
                lblMelding.ForeColor = Color.Black
                lblMelding.Text = "wacht....."
                lblMelding.Refresh()
                tbxOpen.Text = OpenFileDialog1.FileName
                ' Drops the last four characters (the ".set" extension) and appends "_INVERT.set",
                ' so "a.set" becomes "a_INVERT.set".
                tbxSave.Text = tbxOpen.Text.Substring(0, tbxOpen.Text.Length - 4) & "_INVERT.set"
                Using sr As StreamReader = File.OpenText(tbxOpen.Text)
                    fileContents = sr.ReadToEnd()
                    sr.Close()
                End Using

                '<baseFill>70.0001802246094</baseFill> (vervangen door)'   <baseFill>29.9998197753906</baseFill>
                Dim pCurrent As Integer
                Dim pEnd As Integer
                Dim strVal As String
                Dim strInvert As String
                pCurrent = fileContents.IndexOf("&lt;baseFill&gt;", 0)
                Do Until pCurrent = -1
                    pEnd = fileContents.IndexOf("&lt;/baseFill&gt;", pCurrent)
                    ' If a closing tag is missing, pEnd is -1, Substring throws, and the Catch
                    ' below reports it.
                    strVal = fileContents.Substring(pCurrent, pEnd - pCurrent)
                    ' Skips the 16 characters of "&lt;baseFill&gt;", leaving only the number.
                    strInvert = strVal.Substring(16)
                    ' Mirrors the value around 100, for example 70 gives |70-100| = 30 and 120
                    ' gives 20. Val always parses with a period, and InvariantCulture writes one
                    ' back.
                    strInvert = "&lt;baseFill&gt;" & Math.Abs(Val(strInvert) - 100).ToString(Globalization.CultureInfo.InvariantCulture)
                    fileContents = fileContents.Remove(pCurrent, Len(strVal))
                    fileContents = fileContents.Insert(pCurrent, strInvert)
                    ' Resumes the search 20 characters past the start of the rewritten tag, beyond
                    ' its 16-character opening, so the same tag is not matched again.
                    pCurrent = fileContents.IndexOf("&lt;baseFill&gt;", pCurrent + 4 + 16)
                Loop

                ' <filter name="FillBackground" type="Effect">
                '      <type>FillBackground</type>
                '      <isPlus>true</isPlus> (vervangen door)  ' <isPlus>false</isPlus> 
                '      <isEnabled>true</isEnabled>
                fileContents = fileContents.Replace(";isPlus&quot;&gt;true", ";isPlus&quot;&gt;#true")
                fileContents = fileContents.Replace(";isPlus&quot;&gt;false", ";isPlus&quot;&gt;true")
                fileContents = fileContents.Replace(";isPlus&quot;&gt;#true", ";isPlus&quot;&gt;false")

                fileContents = fileContents.Replace("&quot;", """")
                ' Line breaks are removed and tabs become spaces before runs of spaces are
                ' collapsed. This leaves at most one space between tags.
                fileContents = fileContents.Replace(vbCrLf, "")    ' Removing excessive Spaces
                fileContents = fileContents.Replace(vbTab, " ")
                Do While fileContents.IndexOf("  ") <> -1
                    fileContents = fileContents.Replace("  ", " ")
                Loop
                fileContents = fileContents.Replace("&lt;", "<")
                fileContents = fileContents.Replace("&gt;", ">")
                ' Drops the single space left between adjacent tags, then puts each tag on its own
                ' line. Save relies on the CRLF this adds after <FilterChain>.
                fileContents = fileContents.Replace("> <", "><")
                fileContents = fileContents.Replace("><", ">" & vbCrLf & "<")
                lblMelding.Text = "Gereed!  Klik op Save..."
                btnSave.Enabled = True
                tbxSave.Enabled = True
            Catch Ex As Exception
                MessageBox.Show("Error: " & Ex.Message)
            Finally
                btnOpen.Enabled = True
            End Try
        End If
    End Sub

    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            btnSave.Enabled = False
            tbxSave.Enabled = False
            Me.Refresh()
            ' Never overwrites an existing file. The user must change the name in tbxSave and
            ' click Save again.
            If My.Computer.FileSystem.FileExists(tbxSave.Text) = False Then
                Dim tbegin As Integer = fileContents.IndexOf("<FilterChain>")
                ' The extra 2 removes the CRLF that Open inserted after the opening FilterChain
                ' tag.
                fileContents = fileContents.Remove(0, tbegin + "<FilterChain>".Length + 2) 'removing XML <header>
                tbegin = fileContents.IndexOf("</FilterChain>")
                ' Cuts everything from the closing FilterChain tag to the end. Only the inner
                ' chain is then re-escaped, so the new outer tags stay literal.
                fileContents = fileContents.Remove(tbegin) 'removing XML </tail>
                fileContents = fileContents.Replace("""", "&quot;")
                fileContents = fileContents.Replace("<", "&lt;")
                fileContents = fileContents.Replace(">", "&gt;")
                fileContents = "<?xml version=""1.0"" encoding=""UTF-8""?><Settings><FilterChain>" & fileContents & _
                                "</FilterChain></Settings>"
                Using wText As New StreamWriter(tbxSave.Text)
                    wText.Write(fileContents)
                    wText.Close()
                End Using
                lblMelding.ForeColor = Color.Black
                ' Save stays disabled after a successful write. The already re-escaped
                ' fileContents therefore cannot be processed a second time.
                lblMelding.Text = "Gereed! Open een NX 2 set-bestand"
            Else
                lblMelding.ForeColor = Color.Red
                lblMelding.Text = "Niet opgeslagen! Wijzig Save-naam of Open een NX 2 set-bestand"
                btnSave.Enabled = True
                tbxSave.Enabled = True
            End If

        Catch Ex As Exception
            MessageBox.Show("Error: " & Ex.Message)
        Finally
            btnOpen.Enabled = True
        End Try
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Opens the link in the default browser.
        System.Diagnostics.Process.Start("http://www.phototools.example")
    End Sub

    Private Sub CheckBoxInfo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxInfo.CheckedChanged
        ' Height 330 makes room for the info label, and 160 is the compact layout.
        If cbxInfo.Checked Then
            Me.Height = 330
            lblInfo.Visible = True
        Else
            Me.Height = 160
            lblInfo.Visible = False
        End If

    End Sub

    Private Sub Nx2set_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Starts in the compact layout, matching an unchecked info box.
        Me.Height = 160
        lblInfo.Visible = False
    End Sub
End Class
