''' <summary>
''' Lets the user choose an interface language from a group of radio buttons and saves that choice.
''' On load, the form positions a few controls, fills its captions through GL, and checks the button
''' whose index equals the shared syslang value. On save, the index of the checked button is written
''' to the Syslan column of the systeminfo table, and the shared syslang and syslangtext values are
''' updated. The form then closes, so a button's index is the only link between the stored value and
''' the screen.
''' </summary>
Public Class frmLanguage

    ''' <summary>
    ''' UI Layout
    ''' </summary>
    Private Sub UILayout()

        RBLang4.Location = New Point(51, 181) : RBLang4.Visible = True
        ' RBLang3 is hidden, so it can be checked only by Load when syslang is 3.
        RBLang3.Location = New Point(51, 215) : RBLang3.Visible = False

        Label102.Size = New Size(334, 16)
        Label41.Size = New Size(200, 25)

    End Sub

    ''' <summary>
    ''' Load Language
    ''' </summary>
    Private Sub LoadString()

        Me.Text = GL("menu_system_language", "Language")
        Label41.Text = GL("menu_system", "System") + " > " + GL("menu_system_language", "Language")

        Label102.Text = GL("lang_message1", "Please set the user interface language:")

        cmdSave.Text = GL("lang_save", "Save")

    End Sub

    ''' <summary>
    ''' Save Change
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click

        cmdSave.Enabled = False

        Dim db As AccessDB
        ' If no button is checked, these defaults give index 0 with empty text.
        Dim tmpsyslang As Integer = 0
        Dim tmpsyslangtext As String = ""

        ' The buttons share one group, so at most one is checked. Its index matches the digit in
        ' its name and is the value stored.
        If RBLang0.Checked = True Then tmpsyslang = 0 : tmpsyslangtext = RBLang0.Text
        If RBLang1.Checked = True Then tmpsyslang = 1 : tmpsyslangtext = RBLang1.Text
        If RBLang2.Checked = True Then tmpsyslang = 2 : tmpsyslangtext = RBLang2.Text
        If RBLang3.Checked = True Then tmpsyslang = 3 : tmpsyslangtext = RBLang3.Text
        If RBLang4.Checked = True Then tmpsyslang = 4 : tmpsyslangtext = RBLang4.Text
        If RBLang5.Checked = True Then tmpsyslang = 5 : tmpsyslangtext = RBLang5.Text
        If RBLang6.Checked = True Then tmpsyslang = 6 : tmpsyslangtext = RBLang6.Text
        If RBLang7.Checked = True Then tmpsyslang = 7 : tmpsyslangtext = RBLang7.Text
        If RBLang8.Checked = True Then tmpsyslang = 8 : tmpsyslangtext = RBLang8.Text
        If RBLang9.Checked = True Then tmpsyslang = 9 : tmpsyslangtext = RBLang9.Text
        If RBLang10.Checked = True Then tmpsyslang = 10 : tmpsyslangtext = RBLang10.Text
        If RBLang11.Checked = True Then tmpsyslang = 11 : tmpsyslangtext = RBLang11.Text

        db = New AccessDB(DBNewPath + "\" + "AHERA.mdb", "<db-password>")
        ' The statement has no WHERE clause, so every row in systeminfo gets the new Syslan value.
        ' The value is stored as quoted text, for example '4'.
        db.Execute("update systeminfo set Syslan='" & tmpsyslang & "'")
        MsgBox(GL("lang_message2", "Language set up success."))

        'reload
        syslang = tmpsyslang : syslangtext = tmpsyslangtext

        cmdSave.Enabled = True
        'done
        Me.Close()
    End Sub

    ''' <summary>
    ''' Form Load
    ''' </summary>
    Private Sub frmLanguage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The layout and captions are set before a button is checked, so the form is complete
        ' before the selection is restored.
        UILayout()
        LoadString()

        Select Case syslang
            Case 0
                RBLang0.Checked = True
            Case 1
                RBLang1.Checked = True
            Case 2
                RBLang2.Checked = True
            Case 3
                RBLang3.Checked = True
            Case 4
                RBLang4.Checked = True
            Case 5
                RBLang5.Checked = True
            Case 6
                RBLang6.Checked = True
            Case 7
                RBLang7.Checked = True
            Case 8
                RBLang8.Checked = True
            Case 9
                RBLang9.Checked = True
            Case 10
                RBLang10.Checked = True
            Case 11
                RBLang11.Checked = True

            ' Any other value, such as 12 or -1, shows button 0 as checked. Saving without a
            ' change then stores 0.
            Case Else
                RBLang0.Checked = True
        End Select

    End Sub
End Class
