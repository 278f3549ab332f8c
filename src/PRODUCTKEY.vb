Imports System.Management
Imports System.ComponentModel
''' <summary>
''' Builds a per-machine code, shows it, and unlocks the program when the user enters a matching
''' activation number. On load, the code is restored from application settings or built from the
''' processor IDs and the current time, then saved. The activation number is checked against five
''' characters of that code. On success a persisted flag is set, Form1 opens, and closing this form
''' enables a button on Form1.
''' </summary>
Public Class PRODUCTKEY
    Private Sub PRODUCTKEY_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' An empty stored cpu value marks the first run.
        If My.Settings.cpu = "" Then
            My.Settings.cpu = CpuId()
            If My.Settings.cm = "" Then
                ' After the separators are removed the stamp is 14 digits, yyyyMMddHHmmss. For
                ' hour 14, minute 07 and second 09, the right five characters are "40709".
                Dim dd As String = Date.Now.ToString("yyyy-MM-dd HH:mm:ss")
                dd = dd.ToString().Replace("-", "")
                dd = dd.ToString().Replace(":", "")
                dd = dd.ToString().Replace(" ", "")
                ' The code is made of the first five processor-ID characters, the time digits and
                ' the last five processor-ID characters. This puts the time digits at positions 7
                ' to 11, which Button1_Click reads back.
                TextBox1.Text = Microsoft.VisualBasic.Left(CpuId(), 5) + "-" + Microsoft.VisualBasic.Right(dd.ToString(), 5) + "-" + Microsoft.VisualBasic.Right(CpuId(), 5)
                My.Settings.cm = TextBox1.Text
            Else
                TextBox1.Text = My.Settings.cm
            End If
        Else
            If My.Settings.cm = "" Then
                Dim dd As String = Date.Now.ToString("yyyy-MM-dd HH:mm:ss")
                Dim cm As String = ""
                dd = dd.ToString().Replace("-", "")
                dd = dd.ToString().Replace(":", "")
                dd = dd.ToString().Replace(" ", "")
                cm = Microsoft.VisualBasic.Left(CpuId(), 5) + "-" + Microsoft.VisualBasic.Right(dd.ToString(), 5) + "-" + Microsoft.VisualBasic.Right(CpuId(), 5)
                ' Every zero in the whole code becomes a one.
                TextBox1.Text = Replace(cm, "0", "1")
                My.Settings.cm = TextBox1.Text
            Else
                TextBox1.Text = My.Settings.cm
                KEY = TextBox1.Text
            End If
            KEY = TextBox1.Text
            My.Settings.Save()
        End If

    End Sub

    ''' <summary>
    ''' Queries WMI for every Win32_Processor instance and joins their ProcessorID values in
    ''' enumeration order.
    ''' </summary>
    Private Function CpuId() As String
        Dim mc As ManagementClass
        Dim moc As ManagementObjectCollection
        Dim ProcId As String = ""
        mc = New ManagementClass("Win32_Processor")
        moc = mc.GetInstances()
        For Each mo As ManagementObject In moc
            ProcId &= mo("ProcessorID").ToString
        Next
        Return ProcId
    End Function

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Shell("C:\Program Files (x86)\Google\Chrome\Application\chrome.exe http://www.vendor.example/tools")
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim key As String = Replace(TextBox2.Text, ".", "")
        ' Reads the five time digits between the two dashes.
        Dim token As String = Mid(TextBox1.Text, 7, 5)
        Dim value As UInt64 = 0
        ' If parsing fails, value stays 0. The quotient text is then "0", which cannot equal a
        ' five-character token.
        UInt64.TryParse(key, value)
        Dim res As UInt64 = 62697959373UL
        ' The "/" operator gives a Double. A quotient that is not a whole number keeps its
        ' decimals in CStr, so it fails the comparison.
        If CStr(value / res) = token Then
            My.Settings.log = True
            My.Settings.Save()
            MsgBox("Attivazione completata!", vbInformation, "Attivazione")
            Form1.Show()
            Me.Close()
        Else
            MsgBox("Codice errato!", vbCritical, "Attivazione")
        End If
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs)
        ' Clears the activation flag and the stored code, so the next load builds a new code.
        My.Settings.log = False
        My.Settings.cm = ""
        My.Settings.Save()
    End Sub

    Private Sub PRODUCTKEY_Closing(sender As Object, e As CancelEventArgs) Handles MyBase.Closing
        ' Form1's Button2 is enabled only after a successful activation.
        If My.Settings.log = True Then
            Form1.Button2.Enabled = True
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
