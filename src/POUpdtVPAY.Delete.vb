' Cancels the voucher shown on the form by setting iscancel=1 rather than deleting rows. It
' refuses vouchers dated on or before the latest posting date and asks for confirmation first. It
' then flags the transaction lines and the voucher header in the year-tagged ledger tables,
' running the header update only if the line update returned no error text. On success it removes
' the ledger links and resets the form.
Imports VB = Microsoft.VisualBasic
Imports MySql.Data.MySqlClient
Imports System.Math
Imports DynamicPDF
Imports DynamicPDF.PageElements
Imports System.Drawing.Printing
Partial Public Class POUpdtVPAY
    Inherits System.Windows.Forms.Form

    Private Sub cmdDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDel.Click
        TabControl1.SelectedTab = TabPage1
        Dim mvochdate As String
        ' The eight-digit format lets the string comparison below order dates correctly, provided
        ' postdate is stored in the same layout.
        mvochdate = Format(vochdate.Value, "yyyyMMdd")

        Dim l_posted As String = ""
        l_posted = getitem(dsnCompType, dsnCompStr, "select max(postdate) as postdate from adposting ")
        ' A null or blank latest posting date means nothing is posted yet, so no block applies.
        If IsDBNull(l_posted) Then
        ElseIf VB.Len(Trim(l_posted)) <= 0 Then
        Else
            If mvochdate <= Trim(l_posted) Then
                MsgBox("Cannot enter transactions in Posted Period", MsgBoxStyle.OkOnly, "WARNING")
                misErrors = misErrors + 1
            End If
        End If
        ' misErrors is not cleared before this check, so any nonzero count already held also stops
        ' the handler.
        If misErrors > 0 Then
            Exit Sub
        End If

        ' Cancellation runs only when AddMode is 0; any other value makes the button do nothing.
        If AddMode = 0 Then
            If misErrors > 0 Then
                Exit Sub
            End If

            Dim mchoice As Object
            mchoice = MsgBox("Are You Sure, Cancel this document ?", MsgBoxStyle.YesNo, "Question")
            If mchoice = MsgBoxResult.Yes Then

                ' The count is reset so the failure check below reflects only these two updates.
                misErrors = 0
                mErrMessage = ""
                MQuery = "Update gltran" + sYearTag + " set "
                MQuery = MQuery & "iscancel=1 "
                ' Non-numeric branch text becomes 0 through Val.
                MQuery = MQuery & "Where vochtype='" & MySqlHelper.EscapeString(vochtype.Text) & "' and vochno='" & MySqlHelper.EscapeString(vochno.Text) & "' and brancode=" & Val(brancode.Text) & " "
                mErrMessage = exec_sql(dsnCompType, dsnCompStr, MQuery)

                ' An empty string from exec_sql means success.
                If Len(Trim(mErrMessage)) <= 0 Then
                    MQuery = "Update glmast" + sYearTag + " set "
                    MQuery = MQuery & "iscancel=1,"
                    MQuery = MQuery & "cancuser='" & MySqlHelper.EscapeString(sUserId) & "',"
                    MQuery = MQuery & "cancdate='" & Format(Now(), "yyyy/MM/dd HH:mm") & "' "
                    MQuery = MQuery & "Where vochtype='" & MySqlHelper.EscapeString(vochtype.Text) & "' and vochno='" & MySqlHelper.EscapeString(vochno.Text) & "' and brancode=" & Val(brancode.Text) & " "
                    mErrMessage = exec_sql(dsnCompType, dsnCompStr, MQuery)
                End If

                ' On failure the form keeps the document so the message can be read.
                If Len(Trim(mErrMessage)) > 0 Then
                    misErrors = misErrors + 1
                    txtMessage.Text = mErrMessage
                    MsgBox("Deletion Failed ...... " + Trim(mErrMessage))
                    Exit Sub
                Else
                    ' The ledger links are removed only once both updates have succeeded.
                    Call RemoveGLLink(brancode.Text, vochtype.Text, vochno.Text)
                    MsgBox("Document Deletion/Cancelled Seccessfully!")
                    vochno.Text = ""
                    AddMode = 0
                    CurRec = 0
                    InitReco()
                End If
            End If
        End If
    End Sub
End Class
