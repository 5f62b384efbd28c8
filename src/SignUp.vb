Option Strict Off
Option Explicit On 
''' <summary>
''' Lets a user sign up for a demo account for up to five indexes. On Load, a username already
''' stored in the current user's registry triggers a notice, and the form then opens and closes a
''' web service session and fills the index and state lists. The sign-up click checks the entered
''' fields and joins the keys of the checked indexes. It sends them to AddUser, and on a
''' "username,password" reply it writes both values to the registry key that Load reads. Closing the
''' form, by the user or after a successful sign-up, shows the calling form again.
''' </summary>
Public Class SignUp

    ''' <summary>
    ''' The caller is kept so the Closing handler can show it again, and AcceptButton lets Enter
    ''' trigger the sign-up click.
    ''' </summary>
    Public Sub New(ByVal caller As Object)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        callingform = caller
        Me.AcceptButton = btn_signup
        'Add any initialization after the InitializeComponent() call


    End Sub

    ''' <summary>
    ''' Declared as Object, so calls such as Show are late-bound under Option Strict Off.
    ''' </summary>
    Private callingform As Object
    ''' <summary>
    ''' Shows the caller again and drops the reference, for a user close and for the Me.Close after
    ''' a successful sign-up alike.
    ''' </summary>
    Private Sub SignUp_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        callingform.Show()
        callingform = Nothing
    End Sub

    Private Sub SignUp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim username As String = ""
        Try
            ' If the key is missing, OpenSubKey returns Nothing and GetValue throws, which the
            ' empty Catch absorbs, leaving username empty.
            Dim newkey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("WELTAREX_Index_Service")
            username = newkey.GetValue("UN")
            newkey.Close()
        Catch ex As System.Exception
            ' Do Nothing
        End Try
        ' A stored username only brings up the notice; the rest of Load still runs.
        If username <> "" Then
            MsgBox("I'm sorry, but this computer has already signed up for a free demo. " & vbCr & _
            "If you would like to further evaluate this service, please call (800) 555-0199" & vbCr & _
            "and ask about our Daily Update Index Service.", MsgBoxStyle.Information, "WELTAREX Index Update Service")
        End If
        Dim dataservice As New com.weltarex.webservice.WELTAREX_Data_Service
        Dim demodeliver As New weltarex_private.IndexDeliver
        Dim indexlist() As String
        Dim o As Object
        Dim sessionid As String
        Try
            sessionid = dataservice.startsession("Demo Program", "DEMO_PASSWORD")
            ' A session id of "0" is taken as a refusal, and Load returns before any list is
            ' filled.
            If sessionid = "0" Then
                MsgBox("Error: Software no longer supported. New versions available at http://www.weltarex.example", MsgBoxStyle.Information, "WELTAREX Index Update Service")
                Exit Sub
            End If
            ' The names and keys are split on "|" and matched by position, so list box row i
            ' stands for keylist(i).
            indexlist = Split(demodeliver.getindexnames, "|")
            keylist = Split(demodeliver.getindexlist, "|")
            For Each o In indexlist
                CheckedListBox1.Items.Add(o)
            Next
            ' A result other than 1 only warns, because the index list is already filled.
            If dataservice.endsession(sessionid) <> 1 Then
                MsgBox("Error: Session may be locked" & vbCrLf & "Please contat WELTAREX Associates for further details", MsgBoxStyle.Information, "WELTAREX Index Update Service")
            End If
        Catch ex As System.Exception
            ' Any failure in the session calls lands here and returns before the state list is
            ' filled.
            MsgBox("Intertnet Connection Lost. Please contact your network administrator." & vbCrLf & ex.Message, MsgBoxStyle.Information, "WELTAREX Index Update Service")
            Exit Sub
        End Try
        ' The last code has no trailing separator, so splitting on ", " gives 51 entries and no
        ' empty one.
        Dim states As String = "AK, " & "AL, " & "AR, " & "AZ, " & "CA, " & "CO, " & "CT, " & "DC, " & "DE, " & "FL, " & "GA, " & "HI, " & "ID, " & "IL, " & "IN, " & "IA, " & "KS, " & "KY, " & "LA, " & "ME, " & "MD, " & "MA, " & "MI, " & "MN, " & "MS, " & "MO, " & "MT, " & "NE, " & "NV, " & "NH, " & "NM, " & "NJ, " & "NY, " & "NC, " & "ND, " & "OK, " & "OH, " & "OR, " & "PA, " & "RI, " & "SC, " & "SD, " & "TN, " & "TX, " & "UT, " & "VT, " & "VA, " & "WA, " & "WV, " & "WI, " & "WY"
        Dim state() As String = Split(states, ", ")
        Dim s As String
        For Each s In state
            txt_state.Items.Add(s)
        Next s
        txt_state.Text = ""

    End Sub
    ''' <summary>
    ''' Filled in Load, then indexed in btn_signup_Click by list box position.
    ''' </summary>
    Private keylist() As String
    ''' <summary>
    ''' Fields are checked in screen order, and the first empty required one shows a message and
    ''' exits. Fax and website default to "None Entered", and an empty memo becomes a single space.
    ''' </summary>
    Private Sub btn_signup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_signup.Click
        Dim demodeliver As New weltarex_private.IndexDeliver
        Dim company As String = txt_company.Text
        If company = "" Then
            MsgBox("Please enter your company name or 'Personal'.", MsgBoxStyle.Information, "WELTAREX Index Update Service")
            txt_company.Focus()
            Exit Sub
        End If
        Dim name As String = txt_name.Text
        If name = "" Then
            MsgBox("Please enter your name.", MsgBoxStyle.Information, "WELTAREX Index Update Service")
            txt_name.Focus()
            Exit Sub
        End If
        Dim address As String = txt_address.Text
        If address = "" Then
            MsgBox("Please enter your address.", MsgBoxStyle.Information, "WELTAREX Index Update Service")
            txt_address.Focus()
            Exit Sub
        End If
        Dim city As String = txt_city.Text
        If city = "" Then
            MsgBox("Please enter your city.", MsgBoxStyle.Information, "WELTAREX Index Update Service")
            txt_city.Focus()
            Exit Sub
        End If
        Dim state As String = txt_state.Text
        If state = "" Then
            MsgBox("Please enter your state.", MsgBoxStyle.Information, "WELTAREX Index Update Service")
            txt_state.Focus()
            Exit Sub
        End If
        Dim zip As String = txt_zip.Text
        If zip = "" Then
            MsgBox("Please enter your zip code.", MsgBoxStyle.Information, "WELTAREX Index Update Service")
            txt_zip.Focus()
            Exit Sub
        End If
        Dim phone As String = txt_phone.Text
        txt_phone.Focus()
        If phone = "" Then
            MsgBox("Please enter your telephone number.", MsgBoxStyle.Information, "WELTAREX Index Update Service")
            Exit Sub
        End If
        Dim fax As String = txt_fax.Text
        If fax = "" Then
            fax = "None Entered"
        End If
        Dim email As String = txt_email.Text
        If email = "" Then
            MsgBox("Please enter your email address.", MsgBoxStyle.Information, "WELTAREX Index Update Service")
            txt_email.Focus()
            Exit Sub
        End If
        Dim website As String = txt_website.Text
        If website = "" Then
            website = "None Entered"
        End If
        Dim index As Integer
        Dim indexes As String = ""
        ' More than five checked rows stops the sign-up before any keys are gathered.
        If CheckedListBox1.CheckedIndices.Count > 5 Then
            MsgBox("Please select only five indexes to demo. A full account can select any number if indexes.", MsgBoxStyle.Information, "WELTAREX Index Update Service")
            Exit Sub
        End If
        ' Keys are joined in list order; for example, with keylist {"A","B","C"} and rows 0 and 2
        ' checked, indexes becomes "A,C".
        For index = 0 To CheckedListBox1.Items.Count - 1
            If CheckedListBox1.CheckedIndices.Contains(index) Then
                If indexes <> "" Then indexes += ","
                indexes += keylist(index)
            End If
        Next
        If indexes = "" Then
            MsgBox("Please check off the indexes you are interested in.", MsgBoxStyle.Information, "WELTAREX Index Update Service")
            Exit Sub
        End If
        Dim how1 As String = txt_how1.Text
        If how1 = "" Then
            MsgBox("Please tell us how frequently you will need this information.", MsgBoxStyle.Information, "WELTAREX Index Update Service")
            Exit Sub
        End If
        Dim how2 As String = txt_how2.Text
        If how2 = "" Then
            MsgBox("Please tell us how frequently you will need this information.", MsgBoxStyle.Information, "WELTAREX Index Update Service")
            Exit Sub
        End If
        Dim memo As String = txt_memo.Text
        If memo = "" Then
            memo = " "
        End If
        Try
            Dim username As String = demodeliver.AddUser(company, name, address, city, state, zip, phone, fax, email, website, indexes, how1, how2, memo)
            ' A reply with no comma splits into one element, so UBound is 0 and the reply is shown
            ' as a message. For "u1,p1", uparray(0) is the username and uparray(1) the password.
            Dim uparray() As String = Split(username, ",")
            If UBound(uparray) < 1 Then
                MsgBox(username, MsgBoxStyle.Information, "WELTAREX Index Update Service")
            Else
                MsgBox("Your Account Has Been Created." & vbCrLf & "Please write down your username and password for your records." & vbCrLf & "Username: " & uparray(0) & vbCrLf & "Password: " & uparray(1), MsgBoxStyle.Information, "WELTAREX Index Update Service")
                btn_signup.Enabled = False
                ' UN is the value Load checks on the next start, and CreateSubKey opens the key if
                ' it already exists.
                Dim newkey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("WELTAREX_Index_Service")
                newkey.SetValue("UN", uparray(0))
                newkey.SetValue("PW", uparray(1))
                newkey.Close()
                ' Closing here raises the Closing handler, which shows the caller again.
                Me.Close()
            End If
        Catch ex As System.Exception
            MsgBox("Error: Could not contact server. Please try again later." & vbCrLf & ex.Message, MsgBoxStyle.Information, "WELTAREX Index Update Service")
        End Try
    End Sub

    Private Sub CheckedListBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckedListBox1.SelectedIndexChanged
        ' The Integer count is assigned to Text through the implicit conversion that Option Strict
        ' Off allows.
        lbl_howmany.Text = CheckedListBox1.CheckedItems.Count
        ' This only warns; the hard limit of five is enforced in btn_signup_Click.
        If CheckedListBox1.CheckedItems.Count > 5 Then
            MsgBox("You can only demo 5 indexes. Please deselect some indexes.", MsgBoxStyle.Information, "WELTAREX Index Update Service")
        End If
    End Sub
End Class
