' Lays out the main form on the primary screen for one of two fixed design canvases: 800×600 in
' LoadSkin0 and 1024×768 in LoadSkin1. Each method sizes the form to the whole primary screen and
' builds the image folder path from the shared resolution field. It works out the offsets dtw and
' dth that centre the canvas, then places each control at its design coordinates plus those
' offsets and loads that control's image from the folder. The methods share the fields sw, sh,
' dtw, dth and imgPath, which other code can read after a call. They also reset bAutoSwitch
' part-way through.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Design coordinates here are pixels within an 800×600 canvas whose top-left corner is (dtw,
    ''' dth) on screen. Each control's Left and Top are those coordinates plus the offsets. Controls
    ''' not named below, including PictureBox36 to PictureBox45, keep whatever bounds and images
    ''' they already had.
    ''' </summary>
    Private Sub LoadSkin0()
        ' Any exception ends the method at the failing step and its message is shown. Controls
        ' handled before that step keep their new bounds and images, and the rest keep their
        ' previous ones. A single missing file in the skin folder is enough to stop it there.
        Try
            Me.BackColor = Color.Black
            ' The size comes from the primary screen's full Bounds, not its WorkingArea. The form
            ' therefore covers any area a taskbar occupies and is pinned at that screen's origin.
            sw = Screen.PrimaryScreen.Bounds.Width
            sh = Screen.PrimaryScreen.Bounds.Height
            Me.Width = sw
            Me.Height = sh
            Me.Left = 0
            Me.Top = 0

            ' The trailing separator is needed because every file below is joined with plain
            ' string concatenation, not Path.Combine. If resolution is Nothing, Path.Combine
            ' throws here. The handler then shows the message, and only the form size and position
            ' set above have been applied.
            imgPath = IO.Path.Combine(Application.StartupPath, "skin", resolution) & IO.Path.DirectorySeparatorChar

            ' These offsets centre the canvas on the screen. At 1280×1024, dtw = (1280 − 800) / 2
            ' = 240 and dth = (1024 − 600) / 2 = 212. At exactly 800×600 both are 0. On a screen
            ' narrower than 800, such as 640, dtw is −80 and the left part of the canvas falls
            ' off-screen.
            dtw = (sw - 800) / 2
            dth = (sh - 600) / 2

            ' This evaluates the same expressions as dtw and dth. The 800×600 background therefore
            ' covers exactly the canvas, and every offset below is measured from its top-left
            ' corner.
            Backgroup.Left = (sw - 800) / 2
            Backgroup.Top = (sh - 600) / 2
            Backgroup.Width = 800
            Backgroup.Height = 600
            ' PictureBox.Load reads the file synchronously and throws if it is missing or
            ' unreadable. The throw lands in the handler at the end of the method.
            Backgroup.Load(imgPath + "Main.jpg")

            ' The logo spans x 651 to 788, inside the canvas's right edge at 800.
            PictureBox2.Width = 137
            PictureBox2.Height = 50
            PictureBox2.Left = dtw + 651
            PictureBox2.Top = dth + 17
            PictureBox2.Load(imgPath + "Logo.jpg")

            ' Panel1 spans x 9 to 634 and y 31 to 499. The right-hand column of buttons starts at
            ' x 642, so the two do not overlap.
            Panel1.Left = dtw + 9
            Panel1.Top = dth + 31
            Panel1.Width = 625
            Panel1.Height = 468
            Panel1.BackColor = Color.DimGray

            ' Image.FromFile keeps time_window.jpg open for as long as the Image object lives.
            Panel2.Left = dtw + 676
            Panel2.Top = dth + 104
            Panel2.Width = 91
            Panel2.Height = 99
            Panel2.BackgroundImage = Image.FromFile(imgPath + "time_window.jpg")

            ' Panel5 only gets bounds here; no image is assigned to it.
            Panel5.Left = dtw + 663
            Panel5.Top = dth + 222
            Panel5.Width = 115
            Panel5.Height = 170

            Panel1.BackColor = Color.Black

            ' The bottom strip sits at y 510. PictureBox1 is wider, and the seven 43-pixel boxes
            ' that follow step 47 or 46 pixels apart, from x 135 to 414.
            PictureBox1.Width = 66
            PictureBox1.Height = 71
            PictureBox1.Left = dtw + 35
            PictureBox1.Top = dth + 510
            PictureBox1.Load(imgPath + "M_ButtonO_r2_c1.jpg")

            PictureBox16.Width = 43
            PictureBox16.Height = 52
            PictureBox16.Left = dtw + 135
            PictureBox16.Top = dth + 510
            PictureBox16.Load(imgPath + "M_ButtonO_r2_c3.jpg")

            PictureBox17.Width = 43
            PictureBox17.Height = 52
            PictureBox17.Left = dtw + 182
            PictureBox17.Top = dth + 510
            PictureBox17.Load(imgPath + "M_ButtonO_r2_c5.jpg")

            PictureBox18.Width = 43
            PictureBox18.Height = 52
            PictureBox18.Left = dtw + 228
            PictureBox18.Top = dth + 510
            ' PictureBox18 takes the c9 image and PictureBox19 the c7 image, so box order and
            ' file-name order differ here. Changing one pairing moves that image to a different
            ' slot.
            PictureBox18.Load(imgPath + "M_ButtonO_r2_c9.jpg")

            PictureBox19.Width = 43
            PictureBox19.Height = 52
            PictureBox19.Left = dtw + 275
            PictureBox19.Top = dth + 510
            PictureBox19.Load(imgPath + "M_ButtonO_r2_c7.jpg")

            PictureBox20.Width = 43
            PictureBox20.Height = 52
            PictureBox20.Left = dtw + 321
            PictureBox20.Top = dth + 510
            PictureBox20.Load(imgPath + "M_ButtonO_r2_c11.jpg")

            PictureBox21.Width = 43
            PictureBox21.Height = 52
            PictureBox21.Left = dtw + 368
            PictureBox21.Top = dth + 510
            PictureBox21.Load(imgPath + "M_ButtonO_r2_c13.jpg")

            PictureBox22.Width = 43
            PictureBox22.Height = 52
            PictureBox22.Left = dtw + 414
            PictureBox22.Top = dth + 510
            PictureBox22.Load(imgPath + "M_ButtonO_r2_c15.jpg")

            ' At 28×29 from (767, 562), this box reaches (795, 591), the bottom-right corner of
            ' the canvas.
            PictureBox3.Width = 28
            PictureBox3.Height = 29
            PictureBox3.Left = dtw + 767
            PictureBox3.Top = dth + 562
            PictureBox3.Load(imgPath + "N_ButtonO_r9_c11.jpg")

            ' PictureBox4, 5, 6 and 8 form the top row of a 2×4 grid at y 510. PictureBox9, 10, 11
            ' and 13 form the bottom row at y 540. Both rows use columns at x 478, 509, 539 and
            ' 570.
            PictureBox4.Width = 27
            PictureBox4.Height = 28
            PictureBox4.Left = dtw + 478
            PictureBox4.Top = dth + 510
            PictureBox4.Load(imgPath + "M_ButtonO_r1_c17.jpg")

            PictureBox5.Width = 26
            PictureBox5.Height = 28
            PictureBox5.Left = dtw + 509
            PictureBox5.Top = dth + 510
            PictureBox5.Load(imgPath + "M_ButtonO_r1_c19.jpg")

            PictureBox6.Width = 28
            PictureBox6.Height = 28
            PictureBox6.Left = dtw + 539
            PictureBox6.Top = dth + 510
            PictureBox6.Load(imgPath + "M_ButtonO_r1_c21.jpg")

            PictureBox8.Width = 27
            PictureBox8.Height = 28
            PictureBox8.Left = dtw + 570
            PictureBox8.Top = dth + 510
            PictureBox8.Load(imgPath + "M_ButtonO_r1_c23.jpg")
            ' The flag is cleared only once every load above has succeeded. If any earlier step
            ' throws, bAutoSwitch keeps its previous value.
            bAutoSwitch = False

            PictureBox9.Width = 27
            PictureBox9.Height = 26
            PictureBox9.Left = dtw + 478
            PictureBox9.Top = dth + 540
            PictureBox9.Load(imgPath + "M_ButtonO_r4_c17.jpg")

            PictureBox10.Width = 26
            PictureBox10.Height = 26
            PictureBox10.Left = dtw + 509
            PictureBox10.Top = dth + 540
            PictureBox10.Load(imgPath + "M_ButtonO_r4_c19.jpg")

            PictureBox11.Width = 28
            PictureBox11.Height = 26
            PictureBox11.Left = dtw + 539
            PictureBox11.Top = dth + 540
            PictureBox11.Load(imgPath + "M_ButtonO_r4_c21.jpg")

            PictureBox13.Width = 27
            PictureBox13.Height = 26
            PictureBox13.Left = dtw + 570
            PictureBox13.Top = dth + 540
            PictureBox13.Load(imgPath + "M_ButtonO_r4_c23.jpg")

            ' The right-hand column tiles without gaps in the y 437 row. PictureBox7, 28, 27, 25
            ' and 12 have widths 27 + 27 + 45 + 26 + 28, running from x 642 to 795. PictureBox14,
            ' 15 and 23 repeat the middle three columns one row lower, at y 461.
            PictureBox28.Width = 27
            PictureBox28.Height = 21
            PictureBox28.Left = dtw + 669
            PictureBox28.Top = dth + 437
            PictureBox28.Load(imgPath + "N_ButtonO_r2_c2.jpg")

            PictureBox27.Width = 45
            PictureBox27.Height = 21
            PictureBox27.Left = dtw + 696
            PictureBox27.Top = dth + 437
            PictureBox27.Load(imgPath + "N_Button_r2_c7.jpg")

            PictureBox25.Width = 26
            PictureBox25.Height = 21
            PictureBox25.Left = dtw + 741
            PictureBox25.Top = dth + 437
            PictureBox25.Load(imgPath + "N_ButtonO_r2_c9.jpg")

            PictureBox14.Width = 27
            PictureBox14.Height = 21
            PictureBox14.Left = dtw + 669
            PictureBox14.Top = dth + 461
            PictureBox14.Load(imgPath + "2N_Button_r2_c3.jpg")

            PictureBox15.Width = 45
            PictureBox15.Height = 21
            PictureBox15.Left = dtw + 696
            PictureBox15.Top = dth + 461
            PictureBox15.Load(imgPath + "2N_Button_r2_c9.jpg")

            PictureBox23.Width = 26
            PictureBox23.Height = 21
            PictureBox23.Left = dtw + 741
            PictureBox23.Top = dth + 461
            PictureBox23.Load(imgPath + "2N_Button_r2_c11.jpg")

            ' The label lies wholly inside PictureBox15's area: x 699 to 739 within 696 to 741,
            ' and y 468 to 480 within 461 to 482. A Transparent BackColor paints the label's
            ' parent background, not the sibling picture beneath it.
            labPage.Left = dtw + 699
            labPage.Top = dth + 468
            labPage.Width = 40
            labPage.Height = 12
            labPage.BackColor = Color.Transparent

            ' These five boxes form a cross. The top box spans y 484 to 499, the middle row y 499
            ' to 545, and the bottom box starts at 545. The left box ends at x 696 and the right
            ' box starts at 741, where the centre box ends.
            PictureBox29.Width = 45
            PictureBox29.Height = 15
            PictureBox29.Left = dtw + 696
            PictureBox29.Top = dth + 484
            PictureBox29.Load(imgPath + "N_ButtonO_r5_c5.jpg")

            PictureBox32.Width = 14
            PictureBox32.Height = 41
            PictureBox32.Left = dtw + 682
            PictureBox32.Top = dth + 499
            PictureBox32.Load(imgPath + "N_ButtonO_r6_c5.jpg")

            PictureBox31.Width = 45
            PictureBox31.Height = 46
            PictureBox31.Left = dtw + 696
            PictureBox31.Top = dth + 499
            PictureBox31.Load(imgPath + "N_ButtonO_r6_c6.jpg")

            PictureBox30.Width = 14
            PictureBox30.Height = 41
            PictureBox30.Left = dtw + 741
            PictureBox30.Top = dth + 499
            PictureBox30.Load(imgPath + "N_ButtonO_r6_c9.jpg")

            PictureBox33.Width = 45
            PictureBox33.Height = 13
            PictureBox33.Left = dtw + 696
            PictureBox33.Top = dth + 545
            PictureBox33.Load(imgPath + "N_ButtonO_r7_c5.jpg")

            ' These two boxes sit on the bottom row, left of PictureBox3: x 682 to 718 and 719 to
            ' 755.
            PictureBox35.Width = 37
            PictureBox35.Height = 22
            PictureBox35.Left = dtw + 682
            PictureBox35.Top = dth + 562
            PictureBox35.Load(imgPath + "N_ButtonO_r9_c4.jpg")

            PictureBox34.Width = 36
            PictureBox34.Height = 22
            PictureBox34.Left = dtw + 719
            PictureBox34.Top = dth + 562
            PictureBox34.Load(imgPath + "N_ButtonO_r9_c8.jpg")

            PictureBox26.Width = 27
            PictureBox26.Height = 22
            PictureBox26.Left = dtw + 642
            PictureBox26.Top = dth + 415
            PictureBox26.Load(imgPath + "N_ButtonO_r1_c1.jpg")

            PictureBox7.Width = 27
            PictureBox7.Height = 21
            PictureBox7.Left = dtw + 642
            PictureBox7.Top = dth + 437
            PictureBox7.Load(imgPath + "2N_Button_r1_c1.jpg")

            PictureBox24.Width = 28
            PictureBox24.Height = 22
            PictureBox24.Left = dtw + 767
            PictureBox24.Top = dth + 415
            PictureBox24.Load(imgPath + "N_ButtonO_r1_c11.jpg")

            PictureBox12.Width = 28
            PictureBox12.Height = 21
            PictureBox12.Left = dtw + 767
            PictureBox12.Top = dth + 437
            PictureBox12.Load(imgPath + "2N_Button_r1_c14.jpg")

            ' Each button loads its own Image object from the same Button.gif, and each is sized
            ' to 115×22. Their positions are not set here, so they stay where they were.
            Button1.BackgroundImage = Image.FromFile(imgPath + "Button.gif")
            Button1.Width = 115
            Button1.Height = 22

            Button2.BackgroundImage = Image.FromFile(imgPath + "Button.gif")
            Button2.Width = 115
            Button2.Height = 22

            Button3.BackgroundImage = Image.FromFile(imgPath + "Button.gif")
            Button3.Width = 115
            Button3.Height = 22

            Button4.BackgroundImage = Image.FromFile(imgPath + "Button.gif")
            Button4.Width = 115
            Button4.Height = 22

            ' All 32 camera boxes load the same Camera.jpg, each from disk separately. Only their
            ' images are set; their bounds are left unchanged.
            Cam1.Load(imgPath + "Camera.jpg")
            Cam2.Load(imgPath + "Camera.jpg")
            Cam3.Load(imgPath + "Camera.jpg")
            Cam4.Load(imgPath + "Camera.jpg")
            Cam5.Load(imgPath + "Camera.jpg")
            Cam6.Load(imgPath + "Camera.jpg")
            Cam7.Load(imgPath + "Camera.jpg")
            Cam8.Load(imgPath + "Camera.jpg")
            Cam9.Load(imgPath + "Camera.jpg")
            Cam10.Load(imgPath + "Camera.jpg")
            Cam11.Load(imgPath + "Camera.jpg")
            Cam12.Load(imgPath + "Camera.jpg")
            Cam13.Load(imgPath + "Camera.jpg")
            Cam14.Load(imgPath + "Camera.jpg")
            Cam15.Load(imgPath + "Camera.jpg")
            Cam16.Load(imgPath + "Camera.jpg")
            Cam17.Load(imgPath + "Camera.jpg")
            Cam18.Load(imgPath + "Camera.jpg")
            Cam19.Load(imgPath + "Camera.jpg")
            Cam20.Load(imgPath + "Camera.jpg")
            Cam21.Load(imgPath + "Camera.jpg")
            Cam22.Load(imgPath + "Camera.jpg")
            Cam23.Load(imgPath + "Camera.jpg")
            Cam24.Load(imgPath + "Camera.jpg")
            Cam25.Load(imgPath + "Camera.jpg")
            Cam26.Load(imgPath + "Camera.jpg")
            Cam27.Load(imgPath + "Camera.jpg")
            Cam28.Load(imgPath + "Camera.jpg")
            Cam29.Load(imgPath + "Camera.jpg")
            Cam30.Load(imgPath + "Camera.jpg")
            Cam31.Load(imgPath + "Camera.jpg")
            Cam32.Load(imgPath + "Camera.jpg")

        Catch e As Exception
            ' After the message the method returns normally. The caller gets no sign that the
            ' layout is only partly applied.
            MsgBox(e.Message)
        End Try
    End Sub

    ''' <summary>
    ''' This method follows the same steps on a 1024×768 canvas with its own coordinates. It also
    ''' places PictureBox36 to PictureBox45, which LoadSkin0 leaves untouched. The skin folder must
    ''' additionally contain Button.jpg and the N_ButtonO_r8 images.
    ''' </summary>
    Private Sub LoadSkin1()
        ' As in LoadSkin0, a failing load ends the method at that step with its message shown, and
        ' any controls not yet reached keep their previous layout.
        Try
            Me.BackColor = Color.Black
            sw = Screen.PrimaryScreen.Bounds.Width
            sh = Screen.PrimaryScreen.Bounds.Height
            Me.Width = sw
            Me.Height = sh
            Me.Left = 0
            Me.Top = 0

            imgPath = IO.Path.Combine(Application.StartupPath, "skin", resolution) & IO.Path.DirectorySeparatorChar

            ' At 1280×1024 both offsets are 128. At exactly 1024×768 both are 0, so controls land
            ' on their raw design coordinates. On an 800×600 screen they are −112 and −84, and the
            ' top-left part of the canvas is cut off.
            dtw = (sw - 1024) / 2
            dth = (sh - 768) / 2

            Backgroup.Left = (sw - 1024) / 2
            Backgroup.Top = (sh - 768) / 2
            Backgroup.Width = 1024
            Backgroup.Height = 768
            Backgroup.Load(imgPath + "Main.jpg")

            ' The logo spans x 822 to 1015 within the 1024-wide canvas.
            PictureBox2.Width = 193
            PictureBox2.Height = 84
            PictureBox2.Left = dtw + 822
            PictureBox2.Top = dth + 20
            PictureBox2.Load(imgPath + "Logo.jpg")


            ' Panel1 spans x 14 to 814 and y 42 to 642. The right-hand column starts at x 822 and
            ' the bottom strip at y 653, so none of them overlap.
            Panel1.Left = dtw + 14
            Panel1.Top = dth + 42
            Panel1.Width = 800
            Panel1.Height = 600
            Panel1.BackColor = Color.DimGray

            Panel2.Left = dtw + 866
            Panel2.Top = dth + 135
            Panel2.Width = 113
            Panel2.Height = 123
            Panel2.BackgroundImage = Image.FromFile(imgPath + "time_window.jpg")

            Panel5.Left = dtw + 848
            Panel5.Top = dth + 307
            Panel5.Width = 148
            Panel5.Height = 197

            Panel1.BackColor = Color.Black

            ' The bottom strip sits at y 656. The seven 55-pixel boxes after PictureBox1 step 59
            ' or 60 pixels apart, from x 174 to 531.
            PictureBox1.Width = 84
            PictureBox1.Height = 89
            PictureBox1.Left = dtw + 46
            PictureBox1.Top = dth + 656
            PictureBox1.Load(imgPath + "M_ButtonO_r2_c1.jpg")

            PictureBox16.Width = 55
            PictureBox16.Height = 55
            PictureBox16.Left = dtw + 174
            PictureBox16.Top = dth + 656
            PictureBox16.Load(imgPath + "M_ButtonO_r2_c3.jpg")

            PictureBox17.Width = 55
            PictureBox17.Height = 55
            PictureBox17.Left = dtw + 234
            PictureBox17.Top = dth + 656
            PictureBox17.Load(imgPath + "M_ButtonO_r2_c5.jpg")

            PictureBox18.Width = 55
            PictureBox18.Height = 55
            PictureBox18.Left = dtw + 293
            PictureBox18.Top = dth + 656
            PictureBox18.Load(imgPath + "M_ButtonO_r2_c9.jpg")

            PictureBox19.Width = 55
            PictureBox19.Height = 55
            PictureBox19.Left = dtw + 352
            PictureBox19.Top = dth + 656
            PictureBox19.Load(imgPath + "M_ButtonO_r2_c7.jpg")

            PictureBox20.Width = 55
            PictureBox20.Height = 55
            PictureBox20.Left = dtw + 412
            PictureBox20.Top = dth + 656
            PictureBox20.Load(imgPath + "M_ButtonO_r2_c11.jpg")

            PictureBox21.Width = 55
            PictureBox21.Height = 55
            PictureBox21.Left = dtw + 472
            PictureBox21.Top = dth + 656
            PictureBox21.Load(imgPath + "M_ButtonO_r2_c13.jpg")

            PictureBox22.Width = 55
            PictureBox22.Height = 55
            PictureBox22.Left = dtw + 531
            PictureBox22.Top = dth + 656
            PictureBox22.Load(imgPath + "M_ButtonO_r2_c15.jpg")

            PictureBox3.Width = 37
            PictureBox3.Height = 36
            PictureBox3.Left = dtw + 979
            PictureBox3.Top = dth + 717
            PictureBox3.Load(imgPath + "N_ButtonO_r9_c11.jpg")

            ' This 2×4 grid uses rows at y 653 and 692 and columns at x 613, 652, 690 and 730.
            ' Here PictureBox11, 9 and 10 are loaded before PictureBox8. A failure in any of them
            ' stops the method before bAutoSwitch is cleared.
            PictureBox4.Width = 34
            PictureBox4.Height = 34
            PictureBox4.Left = dtw + 613
            PictureBox4.Top = dth + 653
            PictureBox4.Load(imgPath + "M_ButtonO_r1_c17.jpg")

            PictureBox5.Width = 34
            PictureBox5.Height = 34
            PictureBox5.Left = dtw + 652
            PictureBox5.Top = dth + 653
            PictureBox5.Load(imgPath + "M_ButtonO_r1_c19.jpg")

            PictureBox6.Width = 34
            PictureBox6.Height = 34
            PictureBox6.Left = dtw + 690
            PictureBox6.Top = dth + 653
            PictureBox6.Load(imgPath + "M_ButtonO_r1_c21.jpg")

            PictureBox11.Width = 34
            PictureBox11.Height = 34
            PictureBox11.Left = dtw + 690
            PictureBox11.Top = dth + 692
            PictureBox11.Load(imgPath + "M_ButtonO_r4_c21.jpg")

            PictureBox9.Width = 34
            PictureBox9.Height = 34
            PictureBox9.Left = dtw + 613
            PictureBox9.Top = dth + 692
            PictureBox9.Load(imgPath + "M_ButtonO_r4_c17.jpg")

            PictureBox10.Width = 34
            PictureBox10.Height = 34
            PictureBox10.Left = dtw + 652
            PictureBox10.Top = dth + 692
            PictureBox10.Load(imgPath + "M_ButtonO_r4_c19.jpg")

            PictureBox8.Width = 34
            PictureBox8.Height = 34
            PictureBox8.Left = dtw + 730
            PictureBox8.Top = dth + 653
            PictureBox8.Load(imgPath + "M_ButtonO_r1_c23.jpg")
            ' As in LoadSkin0, the flag is cleared only if every load above has succeeded. This
            ' skin puts more loads ahead of it.
            bAutoSwitch = False

            PictureBox13.Width = 34
            PictureBox13.Height = 34
            PictureBox13.Left = dtw + 730
            PictureBox13.Top = dth + 692
            PictureBox13.Load(imgPath + "M_ButtonO_r4_c23.jpg")

            ' The y 560 row runs PictureBox7, 28, 27, 25 and 12. It has gaps at x 851 to 855 and
            ' 986 to 994, so these boxes do not tile edge to edge.
            PictureBox28.Width = 35
            PictureBox28.Height = 26
            PictureBox28.Left = dtw + 855
            PictureBox28.Top = dth + 560
            PictureBox28.Load(imgPath + "N_ButtonO_r2_c2.jpg")

            PictureBox27.Width = 58
            PictureBox27.Height = 26
            PictureBox27.Left = dtw + 890
            PictureBox27.Top = dth + 560
            PictureBox27.Load(imgPath + "N_Button_r2_c7.jpg")

            PictureBox25.Width = 38
            PictureBox25.Height = 26
            PictureBox25.Left = dtw + 948
            PictureBox25.Top = dth + 560
            PictureBox25.Load(imgPath + "N_ButtonO_r2_c9.jpg")

            ' In this skin PictureBox14, 15 and 23 sit at y 540, above the y 560 row, whereas
            ' LoadSkin0 puts them below it. Their sizes also differ from one another, at 15, 57
            ' and 15 wide.
            PictureBox14.Width = 15
            PictureBox14.Height = 19
            PictureBox14.Left = dtw + 876
            PictureBox14.Top = dth + 540
            PictureBox14.Load(imgPath + "2N_Button_r2_c3.jpg")

            PictureBox15.Width = 57
            PictureBox15.Height = 18
            PictureBox15.Left = dtw + 891
            PictureBox15.Top = dth + 540
            PictureBox15.Load(imgPath + "2N_Button_r2_c9.jpg")

            PictureBox23.Width = 15
            PictureBox23.Height = 19
            PictureBox23.Left = dtw + 948
            PictureBox23.Top = dth + 540
            PictureBox23.Load(imgPath + "2N_Button_r2_c11.jpg")

            ' The label lies inside PictureBox15: x 892 to 945 within 891 to 948, and y 542 to 554
            ' within 540 to 558.
            labPage.Left = dtw + 892
            labPage.Top = dth + 542
            labPage.Width = 53
            labPage.Height = 12
            labPage.BackColor = Color.Transparent

            ' These five boxes again form a cross. The top box runs y 659 to 675, the centre box
            ' 675 to 734, and the bottom box starts at 734. The left box ends at x 890, where the
            ' centre box begins. PictureBox35 and 34 flank the top at y 659.
            PictureBox29.Width = 57
            PictureBox29.Height = 16
            PictureBox29.Left = dtw + 890
            PictureBox29.Top = dth + 659
            PictureBox29.Load(imgPath + "N_ButtonO_r5_c5.jpg")

            PictureBox32.Width = 14
            PictureBox32.Height = 44
            PictureBox32.Left = dtw + 876
            PictureBox32.Top = dth + 690
            PictureBox32.Load(imgPath + "N_ButtonO_r6_c5.jpg")

            PictureBox31.Width = 55
            PictureBox31.Height = 59
            PictureBox31.Left = dtw + 890
            PictureBox31.Top = dth + 675
            PictureBox31.Load(imgPath + "N_ButtonO_r6_c6.jpg")

            PictureBox30.Width = 21
            PictureBox30.Height = 44
            PictureBox30.Left = dtw + 947
            PictureBox30.Top = dth + 690
            PictureBox30.Load(imgPath + "N_ButtonO_r6_c9.jpg")

            PictureBox33.Width = 57
            PictureBox33.Height = 16
            PictureBox33.Left = dtw + 890
            PictureBox33.Top = dth + 734
            PictureBox33.Load(imgPath + "N_ButtonO_r7_c5.jpg")

            PictureBox35.Width = 53
            PictureBox35.Height = 26
            PictureBox35.Left = dtw + 827
            PictureBox35.Top = dth + 659
            PictureBox35.Load(imgPath + "N_ButtonO_r9_c4.jpg")

            PictureBox34.Width = 51
            PictureBox34.Height = 26
            PictureBox34.Left = dtw + 960
            PictureBox34.Top = dth + 659
            PictureBox34.Load(imgPath + "N_ButtonO_r9_c8.jpg")

            ' These ten boxes are placed only in this skin. PictureBox36 to 39 form a 2×2 block at
            ' y 589 and 607. PictureBox40 to 43 form a smaller 2×2 block at y 631 and 645.
            ' PictureBox44 and 45 are stacked at x 862.
            PictureBox36.Width = 81
            PictureBox36.Height = 18
            PictureBox36.Left = dtw + 839
            PictureBox36.Top = dth + 589
            PictureBox36.Load(imgPath + "N_ButtonO_r8_c1.jpg")

            PictureBox37.Width = 85
            PictureBox37.Height = 18
            PictureBox37.Left = dtw + 920
            PictureBox37.Top = dth + 589
            PictureBox37.Load(imgPath + "N_ButtonO_r8_c2.jpg")

            PictureBox38.Width = 81
            PictureBox38.Height = 19
            PictureBox38.Left = dtw + 839
            PictureBox38.Top = dth + 607
            PictureBox38.Load(imgPath + "N_ButtonO_r8_c3.jpg")

            PictureBox39.Width = 85
            PictureBox39.Height = 19
            PictureBox39.Left = dtw + 920
            PictureBox39.Top = dth + 607
            PictureBox39.Load(imgPath + "N_ButtonO_r8_c4.jpg")

            PictureBox40.Width = 22
            PictureBox40.Height = 10
            PictureBox40.Left = dtw + 910
            PictureBox40.Top = dth + 631
            PictureBox40.Load(imgPath + "N_ButtonO_r8_c5.jpg")

            PictureBox41.Width = 31
            PictureBox41.Height = 10
            PictureBox41.Left = dtw + 944
            PictureBox41.Top = dth + 631
            PictureBox41.Load(imgPath + "N_ButtonO_r8_c6.jpg")

            PictureBox42.Width = 22
            PictureBox42.Height = 9
            PictureBox42.Left = dtw + 910
            PictureBox42.Top = dth + 645
            PictureBox42.Load(imgPath + "N_ButtonO_r8_c7.jpg")

            PictureBox43.Width = 31
            PictureBox43.Height = 9
            PictureBox43.Left = dtw + 944
            PictureBox43.Top = dth + 645
            PictureBox43.Load(imgPath + "N_ButtonO_r8_c8.jpg")

            PictureBox44.Width = 25
            PictureBox44.Height = 17
            PictureBox44.Left = dtw + 862
            PictureBox44.Top = dth + 626
            PictureBox44.Load(imgPath + "N_ButtonO_r8_c9.jpg")

            PictureBox45.Width = 38
            PictureBox45.Height = 16
            PictureBox45.Left = dtw + 862
            PictureBox45.Top = dth + 643
            PictureBox45.Load(imgPath + "N_ButtonO_r8_c10.jpg")

            ' PictureBox26 and PictureBox24 mark the top corners of the right-hand column, at x
            ' 822 and 979 on y 530.
            PictureBox26.Width = 36
            PictureBox26.Height = 30
            PictureBox26.Left = dtw + 822
            PictureBox26.Top = dth + 530
            PictureBox26.Load(imgPath + "N_ButtonO_r1_c1.jpg")

            PictureBox7.Width = 29
            PictureBox7.Height = 26
            PictureBox7.Left = dtw + 822
            PictureBox7.Top = dth + 560
            PictureBox7.Load(imgPath + "2N_Button_r1_c1.jpg")

            PictureBox24.Width = 37
            PictureBox24.Height = 30
            PictureBox24.Left = dtw + 979
            PictureBox24.Top = dth + 530
            PictureBox24.Load(imgPath + "N_ButtonO_r1_c11.jpg")

            PictureBox12.Width = 22
            PictureBox12.Height = 26
            PictureBox12.Left = dtw + 994
            PictureBox12.Top = dth + 560
            PictureBox12.Load(imgPath + "2N_Button_r1_c14.jpg")

            ' Only the background images change here, loaded from Button.jpg rather than
            ' Button.gif. The buttons keep their current size: 115×22 if LoadSkin0 ran earlier,
            ' otherwise whatever size they already had.
            Button1.BackgroundImage = Image.FromFile(imgPath + "Button.jpg")
            Button2.BackgroundImage = Image.FromFile(imgPath + "Button.jpg")
            Button3.BackgroundImage = Image.FromFile(imgPath + "Button.jpg")
            Button4.BackgroundImage = Image.FromFile(imgPath + "Button.jpg")

            ' As in LoadSkin0, each camera box reloads the same Camera.jpg, and its bounds are
            ' left unchanged.
            Cam1.Load(imgPath + "Camera.jpg")
            Cam2.Load(imgPath + "Camera.jpg")
            Cam3.Load(imgPath + "Camera.jpg")
            Cam4.Load(imgPath + "Camera.jpg")
            Cam5.Load(imgPath + "Camera.jpg")
            Cam6.Load(imgPath + "Camera.jpg")
            Cam7.Load(imgPath + "Camera.jpg")
            Cam8.Load(imgPath + "Camera.jpg")
            Cam9.Load(imgPath + "Camera.jpg")
            Cam10.Load(imgPath + "Camera.jpg")
            Cam11.Load(imgPath + "Camera.jpg")
            Cam12.Load(imgPath + "Camera.jpg")
            Cam13.Load(imgPath + "Camera.jpg")
            Cam14.Load(imgPath + "Camera.jpg")
            Cam15.Load(imgPath + "Camera.jpg")
            Cam16.Load(imgPath + "Camera.jpg")
            Cam17.Load(imgPath + "Camera.jpg")
            Cam18.Load(imgPath + "Camera.jpg")
            Cam19.Load(imgPath + "Camera.jpg")
            Cam20.Load(imgPath + "Camera.jpg")
            Cam21.Load(imgPath + "Camera.jpg")
            Cam22.Load(imgPath + "Camera.jpg")
            Cam23.Load(imgPath + "Camera.jpg")
            Cam24.Load(imgPath + "Camera.jpg")
            Cam25.Load(imgPath + "Camera.jpg")
            Cam26.Load(imgPath + "Camera.jpg")
            Cam27.Load(imgPath + "Camera.jpg")
            Cam28.Load(imgPath + "Camera.jpg")
            Cam29.Load(imgPath + "Camera.jpg")
            Cam30.Load(imgPath + "Camera.jpg")
            Cam31.Load(imgPath + "Camera.jpg")
            Cam32.Load(imgPath + "Camera.jpg")

        Catch e As Exception
            ' As in LoadSkin0, the method returns normally after the message, so the caller cannot
            ' tell the layout is incomplete.
            MsgBox(e.Message)
        End Try
    End Sub
End Class
