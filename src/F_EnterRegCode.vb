''' <summary>
''' Dialog for entering a registration code against semicolon-separated details. CheckCode fills the
''' form from that string and shows it modally. It then reads clickOK, which the Activate and Cancel
''' buttons set before closing, to decide whether to check the typed code with CodeGen.
''' </summary>
Public Class F_EnterRegCode

    Public clickOK As Boolean = False


    Private Sub cmd_Activate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmd_Activate.Click
        clickOK = True
        Close()
    End Sub

    Private Sub cmd_Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmd_Cancel.Click
        clickOK = False
        Close()
    End Sub


    Private Sub F_EnterRegCode_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

    End Sub

    Public Shared Function CheckCode(ByVal valstr As String) As CodeInfo
        Dim frm As New F_EnterRegCode
        Dim cg As New CodeGen

        Dim lines() As String = valstr.Split(";")
        frm.txtCodes.Text = ""
        ' The first two parts become the lines of txtCodes, so valstr must contain at least one
        ' semicolon or ElementAt throws.
        For i = 0 To 1
            frm.txtCodes.Text &= lines.ElementAt(i) & vbNewLine
        Next
        If lines.Length > 2 Then
            frm.txtName.Text = lines.ElementAt(2)
        End If


        Dim ch As CodeInfo = New CodeInfo("", "", "")
        Dim bcont As Boolean = False

        ' Repeats the dialog until the user cancels, types fewer than 10 characters, or ReadCode
        ' accepts the code; an empty CodeInfo means no activation.
        Do
            frm.ShowDialog()
            If Not frm.clickOK OrElse frm.txtCode.Text.Length < 10 Then
                'cancel
                ch = New CodeInfo("", "", "")
                Exit Do
            Else
                valstr = ""
                For Each line As String In frm.txtCodes.Text.Split(vbNewLine)
                    valstr &= line & ";"
                Next
                valstr &= frm.txtName.Text

                Dim chk As CodeInfo = cg.ReadCode(frm.txtCode.Text, valstr)

                If chk.CodeOK Then Return chk
                bcont = True
            End If
        Loop While bcont

        Return ch
    End Function

End Class
