''' <summary>
''' Shows a picture of one numbered shape, lets the user type only the sizes that shape uses, checks
''' them, and writes them back to OrdersFrm. On load, the ten sizes are copied from OrdersFrm's
''' shared fields into the boxes. shape_name then reads the shape number from OrdersFrm.shapenobx1
''' into shapenm and calls the matching shapeN_shape method, which loads the picture, hides every
''' box with hide1 and reveals its own label/box pairs with the small show helpers. On OK, ok_data
''' requires text in all ten boxes, RESAT_DATA turns the visible ones into the shared size fields,
''' and the SHAPEn_DATA method for shapenm checks that shape's rules and calls shape_code, which
''' copies the fields to OrdersFrm and closes the form. Box visibility set at load decides which
''' sizes count later, so shapenm and the visible set have to stay in step between the two passes.
''' </summary>
Public Class Shape1frm
    ''' <summary>
    ''' Picture loaded by the current shapeN_shape method and shown in shape1; FormClosed detaches
    ''' and disposes it.
    ''' </summary>
    Private img As Image
    ''' <summary>
    ''' Shared, so these values are common to every instance of the form and survive between
    ''' openings. RESAT_DATA writes the ten sizes, the SHAPEn_DATA checks read them, and shape_code
    ''' copies them to OrdersFrm; shapenm is set only by shape_name and picks the branch in both
    ''' ok_data and shape_name.
    ''' </summary>
    Private Shared lenght, height0, height1, height2, lenght1, rad, rad1, rad2, rad3, lenght2, shapenm As Integer

    Private Sub Shape1frm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
    End Sub

    Private Sub Shape1frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.TabIndex = 1
        ' Whatever OrdersFrm holds is shown as text in every box, including boxes the shape will
        ' hide; that text is what ok_data's emptiness check sees for the hidden boxes.
        Ltxt.Text = OrdersFrm.l.ToString
        htxt.Text = OrdersFrm.h.ToString
        l1txt.Text = OrdersFrm.l1.ToString
        L2TXT.Text = OrdersFrm.l2.ToString
        h1txt.Text = OrdersFrm.h1.ToString
        h2txt.Text = OrdersFrm.h2.ToString
        RTXT.Text = OrdersFrm.R.ToString
        R1TXT.Text = OrdersFrm.R1.ToString
        R2TXT.Text = OrdersFrm.R2.ToString
        R3TXT.Text = OrdersFrm.R3.ToString
        ' Makes the picture box visible before shape_name loads the picture into it.
        shape1.Visible = True
        ' Runs after the boxes are filled, so the boxes a shape hides still hold OrdersFrm's
        ' values. For shape numbers 30 to 32, 35, 36 and 39, shape_name reaches SHAPE_NOT_VALID,
        ' which closes the form from inside Load.
        shape_name()
    End Sub

    ''' <summary>
    ''' Load reads the shape picture anew on each opening, so the one shown is released at close.
    ''' </summary>
    Private Sub Shape1frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Detaching the picture first keeps the PictureBox from painting an image that has already
        ' been disposed.
        shape1.Image = Nothing
        If img IsNot Nothing Then img.Dispose()
    End Sub

    ''' <summary>
    ''' Hides the same twenty labels and boxes as hide1. After this runs, no box is visible, so
    ''' RESAT_DATA would treat every size as 0 on a later OK.
    ''' </summary>
    Private Sub Shape1frm_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Leave
        htxt.Visible = False
        hlb.Visible = False
        h1txt.Visible = False
        h1lb.Visible = False
        Ltxt.Visible = False
        Llb.Visible = False
        l1txt.Visible = False
        l1lb.Visible = False
        h2txt.Visible = False
        h2lb.Visible = False
        L2TXT.Visible = False
        L2LB.Visible = False
        RTXT.Visible = False
        RLB.Visible = False
        R1TXT.Visible = False
        R1LB.Visible = False
        R2TXT.Visible = False
        R2LB.Visible = False
        R3TXT.Visible = False
        R3LB.Visible = False
    End Sub
    
    ''' <summary>
    ''' ProcessTabKey(True) moves focus forward to the next control in tab order. No value is
    ''' returned, so the result is always False and no caller reads it.
    ''' </summary>
    Function next_box() As Boolean
        Me.ProcessTabKey(True)

    End Function
    
    Private Sub tabbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabbtn.Click
        ' Gives the button the same effect as the Tab key.
        next_box()
    End Sub

    Private Sub OKbtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKbtn.Click
        ok_data()
    End Sub

    '**********************

    Private Sub ok_data()
        ' Each box is trimmed and checked in a fixed order, and only the first empty one is
        ' reported. For example, with h and R both blank, only "please enter h" appears. A box
        ' holding only spaces counts as empty. All ten boxes are checked, whether or not the shape
        ' shows them.
        If (Ltxt.Text.Trim.Equals("")) Then
            MsgBox("please enter L", , )
        ElseIf (htxt.Text.Trim.Equals("")) Then
            MsgBox("please enter h", , )
        ElseIf (l1txt.Text.Trim.Equals("")) Then
            MsgBox("please enter L1", , )
        ElseIf (L2TXT.Text.Trim.Equals("")) Then
            MsgBox("please enter L2", , )
        ElseIf (h1txt.Text.Trim.Equals("")) Then
            MsgBox("please enter H1", , )
        ElseIf (h2txt.Text.Trim.Equals("")) Then
            MsgBox("please enter H2", , )
        ElseIf (RTXT.Text.Trim.Equals("")) Then
            MsgBox("please enter R", , )
        ElseIf (R1TXT.Text.Trim.Equals("")) Then
            MsgBox("please enter R1", , )
        ElseIf (R2TXT.Text.Trim.Equals("")) Then
            MsgBox("please enter R2", , )
        ElseIf (R3TXT.Text.Trim.Equals("")) Then
            MsgBox("please enter R3", , )
        Else
            ' When a visible box is not a valid Integer, Exit Sub skips both the shape check and
            ' the next_box call below.
            If Not RESAT_DATA() Then Exit Sub
            ' shapenm does not change during the call, so at most one branch runs. Numbers with no
            ' branch, such as 0, 30 to 32, 35, 36, 39 or anything above 63, do nothing here, and
            ' the form stays open.
            If (shapenm = 1) Then
                SHAPE1_DATA()
            End If
            If (shapenm = 2) Then
                SHAPE2_DATA()
            End If
            If (shapenm = 3) Then
                SHAPE3_DATA()
            End If
            If (shapenm = 4) Then
                SHAPE4_DATA()
            End If
            If (shapenm = 5) Then
                SHAPE5_DATA()
            End If
            If (shapenm = 6) Then
                SHAPE6_DATA()
            End If
            If (shapenm = 7) Then
                SHAPE7_DATA()
            End If
            If (shapenm = 8) Then
                SHAPE8_DATA()
            End If
            If (shapenm = 9) Then
                SHAPE9_DATA()
            End If
            If (shapenm = 10) Then
                SHAPE10_DATA()
            End If
            If (shapenm = 11) Then
                SHAPE11_DATA()
            End If
            If (shapenm = 12) Then
                SHAPE12_DATA()
            End If
            If (shapenm = 13) Then
                SHAPE13_DATA()
            End If
            If (shapenm = 14) Then
                SHAPE14_DATA()
            End If
            If (shapenm = 15) Then
                SHAPE15_DATA()
            End If
            If (shapenm = 16) Then
                SHAPE16_DATA()
            End If
            If (shapenm = 17) Then
                SHAPE17_DATA()
            End If
            If (shapenm = 18) Then
                SHAPE18_DATA()
            End If
            If (shapenm = 19) Then
                SHAPE19_DATA()
            End If
            If (shapenm = 20) Then
                SHAPE20_DATA()
            End If
            If (shapenm = 21) Then
                SHAPE21_DATA()
            End If
            If (shapenm = 22) Then
                SHAPE22_DATA()
            End If
            If (shapenm = 23) Then
                SHAPE23_DATA()
            End If
            If (shapenm = 24) Then
                SHAPE24_DATA()
            End If
            If (shapenm = 25) Then
                SHAPE25_DATA()
            End If
            If (shapenm = 26) Then
                SHAPE26_DATA()
            End If
            If (shapenm = 27) Then
                SHAPE27_DATA()
            End If
            If (shapenm = 28) Then
                SHAPE28_DATA()
            End If
            If (shapenm = 29) Then
                SHAPE29_DATA()
            End If
            ' The jump from 29 to 33 matches shape_name, where 30 to 32 go to SHAPE_NOT_VALID
            ' instead of a shape method.
            If (shapenm = 33) Then
                SHAPE33_DATA()
            End If
            If (shapenm = 34) Then
                SHAPE34_DATA()
            End If
            If (shapenm = 37) Then
                SHAPE37_DATA()
            End If
            If (shapenm = 38) Then
                SHAPE38_DATA()
            End If
            If (shapenm = 40) Then
                SHAPE40_DATA()
            End If
            If (shapenm = 41) Then
                SHAPE41_DATA()
            End If
            If (shapenm = 42) Then
                SHAPE42_DATA()
            End If
            If (shapenm = 43) Then
                SHAPE43_DATA()
            End If
            If (shapenm = 44) Then
                SHAPE44_DATA()
            End If
            If (shapenm = 45) Then
                SHAPE45_DATA()
            End If
            If (shapenm = 46) Then
                SHAPE46_DATA()
            End If
            If (shapenm = 47) Then
                SHAPE47_DATA()
            End If
            If (shapenm = 48) Then
                SHAPE48_DATA()
            End If
            If (shapenm = 49) Then
                SHAPE49_DATA()
            End If
            If (shapenm = 50) Then
                SHAPE50_DATA()
            End If
            If (shapenm = 51) Then
                SHAPE51_DATA()
            End If
            If (shapenm = 52) Then
                SHAPE52_DATA()
            End If
            If (shapenm = 53) Then
                SHAPE53_DATA()
            End If
            If (shapenm = 54) Then
                SHAPE54_DATA()
            End If
            If (shapenm = 55) Then
                SHAPE55_DATA()
            End If
            If (shapenm = 56) Then
                SHAPE56_DATA()
            End If
            If (shapenm = 57) Then
                SHAPE57_DATA()
            End If
            If (shapenm = 58) Then
                SHAPE58_DATA()
            End If
            If (shapenm = 59) Then
                SHAPE59_DATA()
            End If
            If (shapenm = 60) Then
                SHAPE60_DATA()
            End If
            If (shapenm = 61) Then
                SHAPE61_DATA()
            End If
            If (shapenm = 62) Then
                SHAPE62_DATA()
            End If
            If (shapenm = 63) Then
                SHAPE63_DATA()
            End If
        End If

        ' Runs on every OK press whose sizes are numbers, after a message or after a successful
        ' close, and moves focus to the next visible box.
        next_box()
    End Sub

    ''' <summary>
    ''' Turns each visible box into an Integer and sets every hidden size to 0, so the shape checks
    ''' treat unused sizes as zero. The text goes through Visual Basic's implicit String-to-Integer
    ''' conversion. "12.5" becomes 12 and "13.5" becomes 14, because halves round to even. Text such
    ''' as "12a", or a number beyond Integer range, is reported and gives False.
    ''' </summary>
    Function RESAT_DATA() As Boolean
        ' The conversions run in order inside one Try. If one fails, the fields assigned before it
        ' already hold new values, and the later ones keep what they held from the previous OK.
        ' Nothing reaches OrdersFrm in that case, because ok_data stops before any SHAPEn_DATA
        ' runs.
        Try
        If (htxt.Visible) Then
            ' A visible box cannot be empty here, because ok_data has already rejected empty text.
            height0 = htxt.Text.Trim
        Else
            ' The box's text is ignored even when Load filled it with a number from OrdersFrm.
            height0 = 0
        End If

        If (h1txt.Visible) Then
            height1 = h1txt.Text.Trim
        Else
            height1 = 0
        End If
        If (h2txt.Visible) Then
            height2 = h2txt.Text.Trim
        Else
            height2 = 0
        End If

        If (Ltxt.Visible) Then
            lenght = Ltxt.Text.Trim
        Else
            lenght = 0
        End If

        If (l1txt.Visible) Then
            lenght1 = l1txt.Text.Trim
        Else
            lenght1 = 0
        End If

        If (RTXT.Visible) Then
            rad = RTXT.Text.Trim
        Else
            rad = 0
        End If

        If (R1TXT.Visible) Then
            rad1 = R1TXT.Text.Trim
        Else
            rad1 = 0
        End If

        If (R2TXT.Visible) Then
            rad2 = R2TXT.Text.Trim
        Else
            rad2 = 0
        End If
        If (R3TXT.Visible) Then
            rad3 = R3TXT.Text.Trim
        Else
            rad3 = 0
        End If

        If (L2TXT.Visible) Then
            lenght2 = L2TXT.Text.Trim
        Else
            lenght2 = 0
        End If
        Catch ex As Exception
            ' Shown once, whichever box failed, with no hint of which size was wrong.
            MsgBox("please enter a valid size", , )
            Return False
        End Try
        Return True
    End Function

    Function shape_code() As Boolean
        ' All ten sizes are written, including the zeros RESAT_DATA gave to hidden boxes. This
        ' replaces OrdersFrm's earlier values for sizes the shape does not use.
        OrdersFrm.l = lenght
        OrdersFrm.h = height0
        OrdersFrm.h1 = height1
        OrdersFrm.h2 = height2
        OrdersFrm.l1 = lenght1
        OrdersFrm.l2 = lenght2
        OrdersFrm.R = rad
        OrdersFrm.R1 = rad1
        OrdersFrm.R2 = rad2
        OrdersFrm.R3 = rad3

        ' Execution returns to the calling SHAPEn_DATA method after Close, so the wronge_entry
        ' assignment that follows shape_code there still runs.
        Me.Close()
    End Function

    Function hide1() As Boolean
        ' Clears every pair so that the shown set is exactly the one the calling shapeN_shape
        ' method turns on afterward.
        htxt.Visible = False
        hlb.Visible = False
        h1txt.Visible = False
        h1lb.Visible = False
        Ltxt.Visible = False
        Llb.Visible = False
        l1txt.Visible = False
        l1lb.Visible = False
        L2TXT.Visible = False
        L2LB.Visible = False
        RTXT.Visible = False
        RLB.Visible = False
        R1TXT.Visible = False
        R1LB.Visible = False
        R2TXT.Visible = False
        R2LB.Visible = False
        R3TXT.Visible = False
        R3LB.Visible = False
        h2txt.Visible = False
        h2lb.Visible = False
    End Function

    Function hv() As Boolean
        ' Each of these helpers shows one box and its label. None of them sets a return value, so
        ' they return False and their result is never used.
        htxt.Visible = True
        hlb.Visible = True
    End Function

    Function h1v() As Boolean
        h1txt.Visible = True
        h1lb.Visible = True
    End Function

    Function h2v() As Boolean
        h2txt.Visible = True
        h2lb.Visible = True
    End Function

    Function lv() As Boolean
        Ltxt.Visible = True
        Llb.Visible = True
    End Function

    Function l1v() As Boolean
        l1txt.Visible = True
        l1lb.Visible = True
    End Function

    Function l2v() As Boolean
        L2TXT.Visible = True
        L2LB.Visible = True
    End Function

    Function rv() As Boolean
        RTXT.Visible = True
        RLB.Visible = True
    End Function

    Function r1v() As Boolean
        R1TXT.Visible = True
        R1LB.Visible = True
    End Function

    Function r2v() As Boolean
        R2TXT.Visible = True
        R2LB.Visible = True
    End Function

    Function r3v() As Boolean
        R3TXT.Visible = True
        R3LB.Visible = True
    End Function

    Function SHAPE_NOT_VALID() As Boolean
        ' Reached only from shape_name while the form loads, for numbers with no picture.
        MsgBox("this shape is not valid", , )
        ' Resets the order's shape number so that a later opening takes shape_name's shape-0
        ' branch. The Integer 0 is converted to the text "0".
        OrdersFrm.shapenobx1.Text = 0
        Me.Close()
    End Function

    Private Sub SHAPE1_DATA()
        ' The comparison is strict, so equal heights fail. For example, h=50 with h1=50 shows the
        ' message. Unlike the other checks, the failing branch sets wronge_entry to 1 and then
        ' still calls shape_code, so the sizes are copied and the form closes.
        If (height0 > height1) Then
            shape_code()
            OrdersFrm.wronge_entry = 0
        Else
            MsgBox("h1 has to smaller then h", , )
            OrdersFrm.wronge_entry = 1
            shape_code()
        End If
    End Sub

    Function shape1_shape() As Boolean
        ' The path is built from the process's current directory, not the program's folder.
        ' Image.FromFile throws if shape/shape1c.gif is missing there and keeps the file open
        ' until the image is disposed.
        img = Image.FromFile(Environment.CurrentDirectory & "/shape/shape1c.gif")
        shape1.Image = img
        ' Shape 1 uses h, L and h1. The other sizes are hidden, so RESAT_DATA sets them to 0.
        hide1()
        hv()
        lv()
        h1v()

    End Function
    '*******************************

    Private Sub SHAPE2_DATA()
        ' Same rule as shape 1, but a failure leaves the form open for correction. For example,
        ' h=40 with h1=60 shows the message and keeps the form open.
        If (height0 > height1) Then
            shape_code()
            OrdersFrm.wronge_entry = 0
        Else
            MsgBox("h1 has to smaller then h", , )
            OrdersFrm.wronge_entry = 1
        End If
    End Sub

    Function shape2_shape() As Boolean
        img = Image.FromFile(Environment.CurrentDirectory & "/shape/shape2c.gif")
        shape1.Image = img
        hide1()
        hv()
        lv()
        h1v()
    End Function

    '*******************************

    Private Sub SHAPE3_DATA()
        ' The height rule is checked first, so when both rules fail only the h1 message appears.
        ' For example, h=100, h1=30, L=200 and L1=200 pass the first test but fail the second,
        ' because 200 > 200 is false.
        If (height0 > height1) Then
            If (lenght > lenght1) Then
                shape_code()
                OrdersFrm.wronge_entry = 0
            Else
                MsgBox("l1 has to smaller then l", , )
                OrdersFrm.wronge_entry = 1
            End If
        Else
            MsgBox("h1 has to be smaller than h", , )
            OrdersFrm.wronge_entry = 1
        End If
    End Sub

    Function shape3_shape() As Boolean
        img = Image.FromFile(Environment.CurrentDirectory & "/shape/shape3c.gif")
        shape1.Image = img
        hide1()
        ' Shapes 3 and 4 add L1 to shape 1's boxes, so both rules in SHAPE3_DATA and SHAPE4_DATA
        ' compare sizes the user typed.
        l1v()
        hv()
        lv()
        h1v()
    End Function

    Private Sub SHAPE4_DATA()
        If (height0 > height1) Then
            If (lenght > lenght1) Then
                shape_code()
                OrdersFrm.wronge_entry = 0
            Else
                MsgBox("l1 has to smaller then l", , )
                OrdersFrm.wronge_entry = 1
            End If
        Else
            MsgBox("h1 has to be smaller than h", , )
            OrdersFrm.wronge_entry = 1
        End If

    End Sub

    Function shape4_shape() As Boolean
        img = Image.FromFile(Environment.CurrentDirectory & "/shape/shape4c.gif")
        shape1.Image = img
        hide1()
        l1v()
        hv()
        lv()
        h1v()
    End Function
    '******************************

    Private Sub SHAPE5_DATA()
        If (height0 > height1) Then
            ' L must exceed the sum of L1 and L2. For example, L=100, L1=40 and L2=60 fail,
            ' because 100 > 100 is false, while L=101 passes. shape5_shape does not show h1, so
            ' height1 is 0 and the height rule reduces to h > 0.
            If (lenght > lenght1 + lenght2) Then
                shape_code()
                OrdersFrm.wronge_entry = 0
            Else
                MsgBox("l1 + L2 must not be more then l", , )
                OrdersFrm.wronge_entry = 1
            End If
        Else
            MsgBox("h1 has to be smaller than h", , )
            OrdersFrm.wronge_entry = 1
        End If
    End Sub

    Function shape5_shape() As Boolean
        img = Image.FromFile(Environment.CurrentDirectory & "/shape/shape5c.gif")
        shape1.Image = img
        hide1()
        l1v()
        hv()
        lv()
        ' h1 is not revealed, which is why SHAPE5_DATA's height test compares h with 0.
        l2v()
    End Function

    '********************************
    Private Sub SHAPE6_DATA()
        If (height0 > height1) Then
            If (lenght > lenght1 + lenght2) Then
                shape_code()
                OrdersFrm.wronge_entry = 0
            Else
                MsgBox("l1 + L2 must not be more then l", , )
                OrdersFrm.wronge_entry = 1
            End If
        Else
            MsgBox("h1 has to be smaller than h", , )
            OrdersFrm.wronge_entry = 1

        End If
    End Sub

    ''' <summary>
    ''' Same box set as shape 5, so SHAPE6_DATA's height test likewise reduces to h &gt; 0.
    ''' </summary>
    Function shape6_shape() As Boolean
        img = Image.FromFile(Environment.CurrentDirectory & "/shape/shape6c.gif")
        shape1.Image = img
        hide1()
        l1v()
        hv()
        lv()
        l2v()
    End Function
    '****************************
    Private Sub SHAPE7_DATA()
        If (height0 > height1) Then
            If (lenght > lenght1 + lenght2) Then
                shape_code()
                OrdersFrm.wronge_entry = 0
            Else
                MsgBox("l1 + L2 must not be more then l", , )
                OrdersFrm.wronge_entry = 1
            End If
        Else
            MsgBox("h1 has to be smaller than h", , )
            OrdersFrm.wronge_entry = 1
        End If
    End Sub

    Function shape7_shape() As Boolean
        img = Image.FromFile(Environment.CurrentDirectory & "/shape/shape7c.gif")
        shape1.Image = img
        hide1()
        l1v()
        hv()
        lv()
        l2v()
        ' Shapes 7 and 8 also show h1, so their height rule compares two typed values.
        h1v()
    End Function
    '********************************

    Private Sub SHAPE8_DATA()
        If (height0 > height1) Then
            If (lenght > lenght1 + lenght2) Then
                shape_code()
                OrdersFrm.wronge_entry = 0
            Else
                MsgBox("l1 + L2 must not be more then l", , )
                OrdersFrm.wronge_entry = 1
            End If
        Else
            MsgBox("h1 has to be smaller than h", , )
            OrdersFrm.wronge_entry = 1
        End If
    End Sub

    Function shape8_shape() As Boolean
        img = Image.FromFile(Environment.CurrentDirectory & "/shape/shape8c.gif")
        shape1.Image = img
        hide1()
        l1v()
        hv()
        lv()
        l2v()
        h1v()
    End Function
    '********************************

    Private Sub SHAPE9_DATA()
        ' Shapes 9 and 10 collect h2, but no rule here compares it; it is only copied to
        ' OrdersFrm.
        If (height0 > height1) Then
            If (lenght > lenght1 + lenght2) Then
                shape_code()
                OrdersFrm.wronge_entry = 0
            Else
                MsgBox("l1 + L2 must not be more then l", , )
                OrdersFrm.wronge_entry = 1
            End If
        Else
            MsgBox("h1 has to be smaller than h", , )
            OrdersFrm.wronge_entry = 1
        End If
    End Sub

    Function shape9_shape() As Boolean
        img = Image.FromFile(Environment.CurrentDirectory & "/shape/shape9c.gif")
        shape1.Image = img
        hide1()
        l1v()
        hv()
        lv()
        l2v()
        h1v()
        ' Shape 9 shows the largest height set so far: h, h1 and h2, with L, L1 and L2.
        h2v()
    End Function
    '****************************

    Private Sub SHAPE10_DATA()
        If (height0 > height1) Then
            If (lenght > lenght1 + lenght2) Then
                shape_code()
                OrdersFrm.wronge_entry = 0
            Else
                MsgBox("l1 + L2 must not be more then l", , )
                OrdersFrm.wronge_entry = 1
            End If
        Else
            MsgBox("h1 has to be smaller than h", , )
            OrdersFrm.wronge_entry = 1
        End If
    End Sub

    Function shape10_shape() As Boolean
        img = Image.FromFile(Environment.CurrentDirectory & "/shape/shape10c.gif")
        shape1.Image = img
        hide1()
        l1v()
        hv()
        lv()
        l2v()
        h1v()
        h2v()
    End Function

    '******************************
    Private Sub SHAPE11_DATA()
        ' Shapes 11 to 19 share shape 3's rules and message order: h > h1 first, then L > L1.
        If (height0 > height1) Then
            If (lenght > lenght1) Then
                shape_code()
                OrdersFrm.wronge_entry = 0
            Else
                MsgBox("l1 has to be smaller l", , )
                OrdersFrm.wronge_entry = 1
            End If
        Else
            MsgBox("h1 has to be smaller than h", , )
            OrdersFrm.wronge_entry = 1
        End If
    End Sub

    Function shape11_shape() As Boolean
        img = Image.FromFile(Environment.CurrentDirectory & "/shape/shape11c.gif")
        shape1.Image = img
        hide1()
        ' Shapes 11 to 19 all reveal the same four boxes, h, L, h1 and L1.
        l1v()
        hv()
        lv()
        h1v()
    End Function

    '******************************
    Private Sub SHAPE12_DATA()
        If (height0 > height1) Then
            If (lenght > lenght1) Then
                shape_code()
                OrdersFrm.wronge_entry = 0
            Else
                MsgBox("l1 has to smaller than  l", , )
                OrdersFrm.wronge_entry = 1
            End If
        Else
            MsgBox("h1 has to be smaller than h", , )
            OrdersFrm.wronge_entry = 1
        End If
    End Sub

    Function shape12_shape() As Boolean
        img = Image.FromFile(Environment.CurrentDirectory & "/shape/shape12c.gif")
        shape1.Image = img
        hide1()
        l1v()
        hv()
        lv()
        h1v()
    End Function
    '******************************
    Private Sub SHAPE13_DATA()
        If (height0 > height1) Then
            If (lenght > lenght1) Then
                shape_code()
                OrdersFrm.wronge_entry = 0
            Else
                MsgBox("l1 has to smaller than  l", , )
                OrdersFrm.wronge_entry = 1
            End If
        Else
            MsgBox("h1 has to be smaller than h", , )
            OrdersFrm.wronge_entry = 1
        End If
    End Sub

    Function shape13_shape() As Boolean
        img = Image.FromFile(Environment.CurrentDirectory & "/shape/shape13c.gif")
        shape1.Image = img
        hide1()
        l1v()
        hv()
        lv()
        h1v()
    End Function

    '******************************
    Private Sub SHAPE14_DATA()
        If (height0 > height1) Then
            If (lenght > lenght1) Then
                shape_code()
                OrdersFrm.wronge_entry = 0
            Else
                MsgBox("l1 has to smaller than  l", , )
                OrdersFrm.wronge_entry = 1
            End If
        Else
            MsgBox("h1 has to be smaller than h", , )
            OrdersFrm.wronge_entry = 1
        End If
    End Sub

    Function shape14_shape() As Boolean
        img = Image.FromFile(Environment.CurrentDirectory & "/shape/shape14c.gif")
        shape1.Image = img
        hide1()
        l1v()
        hv()
        lv()
        h1v()
    End Function
    '******************************

    Private Sub SHAPE15_DATA()
        If (height0 > height1) Then
            If (lenght > lenght1) Then
                shape_code()
                OrdersFrm.wronge_entry = 0
            Else
                MsgBox("l1 has to smaller than  l", , )
                OrdersFrm.wronge_entry = 1
            End If
        Else
            MsgBox("h1 has to be smaller than h", , )
            OrdersFrm.wronge_entry = 1
        End If
    End Sub

    Function shape15_shape() As Boolean
        img = Image.FromFile(Environment.CurrentDirectory & "/shape/shape15c.gif")
        shape1.Image = img
        hide1()
        l1v()
        hv()
        lv()
        h1v()
    End Function
    '******************************

    Private Sub SHAPE16_DATA()
        If (height0 > height1) Then
            If (lenght > lenght1) Then
                shape_code()
                OrdersFrm.wronge_entry = 0
            Else
                MsgBox("l1 has to smaller than  l", , )
                OrdersFrm.wronge_entry = 1
            End If
        Else
            MsgBox("h1 has to be smaller than h", , )
            OrdersFrm.wronge_entry = 1
        End If
    End Sub

    Function shape16_shape() As Boolean
        img = Image.FromFile(Environment.CurrentDirectory & "/shape/shape16c.gif")
        shape1.Image = img
        hide1()
        l1v()
        hv()
        lv()
        h1v()
    End Function

    '******************************
    Private Sub SHAPE17_DATA()
        If (height0 > height1) Then
            If (lenght > lenght1) Then
                shape_code()
                OrdersFrm.wronge_entry = 0
            Else
                MsgBox("l1 has to smaller than  l", , )
                OrdersFrm.wronge_entry = 1
            End If
        Else
            MsgBox("h1 has to be smaller than h", , )
            OrdersFrm.wronge_entry = 1
        End If
    End Sub

    Function shape17_shape() As Boolean
        img = Image.FromFile(Environment.CurrentDirectory & "/shape/shape17c.gif")
        shape1.Image = img
        hide1()
        l1v()
        hv()
        lv()
        h1v()
    End Function
    '******************************

    Private Sub SHAPE18_DATA()
        If (height0 > height1) Then
            If (lenght > lenght1) Then
                shape_code()
                OrdersFrm.wronge_entry = 0
            Else
                MsgBox("l1 has to smaller than  l", , )
                OrdersFrm.wronge_entry = 1
            End If
        Else
            MsgBox("h1 has to be smaller than h", , )
            OrdersFrm.wronge_entry = 1
        End If
    End Sub

    Function shape18_shape() As Boolean
        img = Image.FromFile(Environment.CurrentDirectory & "/shape/shape18c.gif")
        shape1.Image = img
        hide1()
        l1v()
        hv()
        lv()
        h1v()
    End Function
    '******************************

    Private Sub SHAPE19_DATA()
        If (height0 > height1) Then
            If (lenght > lenght1) Then
                shape_code()
                OrdersFrm.wronge_entry = 0
            Else
                MsgBox("l1 has to smaller than  l", , )
                OrdersFrm.wronge_entry = 1
            End If
        Else
            MsgBox("h1 has to be smaller than h", , )
            OrdersFrm.wronge_entry = 1
        End If
    End Sub

    Function shape19_shape() As Boolean
        img = Image.FromFile(Environment.CurrentDirectory & "/shape/shape19c.gif")
        shape1.Image = img
        hide1()
        l1v()
        hv()
        lv()
        h1v()
    End Function
    '******************************

    Private Sub SHAPE20_DATA()
        ' No rule is checked, and wronge_entry is left at whatever value it already had. Only L is
        ' visible for shapes 20 to 24, so the other nine sizes go to OrdersFrm as 0.
        shape_code()
    End Sub

    Function shape20_shape() As Boolean
        img = Image.FromFile(Environment.CurrentDirectory & "/shape/shape20c.gif")
        shape1.Image = img
        hide1()
        ' L is the only size shown for shape 20.
        lv()
    End Function
    '******************************

    Private Sub SHAPE21_DATA()
        shape_code()
    End Sub

    Function shape21_shape() As Boolean
        img = Image.FromFile(Environment.CurrentDirectory & "/shape/shape21c.gif")
        shape1.Image = img
        hide1()
        lv()
    End Function
    '********************************************

    Private Sub SHAPE22_DATA()
        shape_code()
    End Sub

    Function shape22_shape() As Boolean
        img = Image.FromFile(Environment.CurrentDirectory & "/shape/shape22c.gif")
        shape1.Image = img
        hide1()
        lv()
    End Function
    '********************************************

    Private Sub SHAPE23_DATA()
        shape_code()
    End Sub

    Function shape23_shape() As Boolean
        img = Image.FromFile(Environment.CurrentDirectory & "/shape/shape23c.gif")
        shape1.Image = img
        hide1()
        lv()
    End Function
    '******************************************

    Private Sub SHAPE24_DATA()
        shape_code()
    End Sub

    Function shape24_shape() As Boolean
        img = Image.FromFile(Environment.CurrentDirectory & "/shape/shape24c.gif")
        shape1.Image = img
        hide1()
        lv()
    End Function

    '********************************************

    Private Sub SHAPE25_DATA()
        ' shape25_shape shows only h, L and R, so height1 and lenght1 are 0 and the rules reduce
        ' to h > 0 and L > 0. For example, h=0 shows the h1 message even though no h1 box is
        ' visible. R is not checked.
        If (height0 > height1) Then
            If (lenght > lenght1) Then
                shape_code()
                OrdersFrm.wronge_entry = 0
            Else
                MsgBox("l1 has to smaller than  l", , )
                OrdersFrm.wronge_entry = 1
            End If
        Else
            MsgBox("h1 has to be smaller than h", , )
            OrdersFrm.wronge_entry = 1
        End If
    End Sub

    Function shape25_shape() As Boolean
        img = Image.FromFile(Environment.CurrentDirectory & "/shape/shape25c.gif")
        shape1.Image = img
        hide1()
        hv()
        lv()
        ' R is revealed alongside h and L for shapes 25 and 26.
        rv()
    End Function
    '********************************************

    Private Sub SHAPE26_DATA()
        If (height0 > height1) Then
            If (lenght > lenght1) Then
                shape_code()
                OrdersFrm.wronge_entry = 0
            Else
                MsgBox("l1 has to smaller than  l", , )
                OrdersFrm.wronge_entry = 1
            End If
        Else
            MsgBox("h1 has to be smaller than h", , )
            OrdersFrm.wronge_entry = 1
        End If
    End Sub

    Function shape26_shape() As Boolean
        img = Image.FromFile(Environment.CurrentDirectory & "/shape/shape26c.gif")
        shape1.Image = img
        hide1()
        hv()
        lv()
        rv()
    End Function

    '**********************************************

    Private Sub SHAPE27_DATA()
        ' h1 is visible for shapes 27 and 28 but L1 is not, so the length rule reduces to L > 0,
        ' while the height rule compares two typed values.
        If (height0 > height1) Then
            If (lenght > lenght1) Then
                shape_code()
                OrdersFrm.wronge_entry = 0
            Else
                MsgBox("l1 has to smaller than  l", , )
                OrdersFrm.wronge_entry = 1
            End If
        Else
            MsgBox("h1 has to be smaller than h", , )
            OrdersFrm.wronge_entry = 1
        End If
    End Sub

    Function shape27_shape() As Boolean
        img = Image.FromFile(Environment.CurrentDirectory & "/shape/shape27c.gif")
        shape1.Image = img
        hide1()
        rv()
        hv()
        lv()
        h1v()
    End Function
    '********************************************

    Private Sub SHAPE28_DATA()
        If (height0 > height1) Then
            If (lenght > lenght1) Then
                shape_code()
                OrdersFrm.wronge_entry = 0
            Else
                MsgBox("l1 has to smaller than  l", , )
                OrdersFrm.wronge_entry = 1
            End If
        Else
            MsgBox("h1 has to be smaller than h", , )
            OrdersFrm.wronge_entry = 1
        End If
    End Sub

    Function shape28_shape() As Boolean
        img = Image.FromFile(Environment.CurrentDirectory & "/shape/shape28c.gif")
        shape1.Image = img
        hide1()
        rv()
        hv()
        lv()
        h1v()
    End Function
    '******************************************

    Private Sub SHAPE29_DATA()
        ' Only R is visible for shape 29, so every other size reaches OrdersFrm as 0.
        shape_code()
    End Sub

    Function shape29_shape() As Boolean
        img = Image.FromFile(Environment.CurrentDirectory & "/shape/shape29c.gif")
        shape1.Image = img
        hide1()
        rv()
    End Function

    '**********************************************

    Private Sub SHAPE33_DATA()
        ' Shapes 33 and 34 show L and h but check nothing.
        shape_code()
    End Sub

    Function shape33_shape() As Boolean
        img = Image.FromFile(Environment.CurrentDirectory & "/shape/shape33c.gif")
        shape1.Image = img
        hide1()
        lv()
        hv()
    End Function

    '********************************************

    Private Sub SHAPE34_DATA()
        shape_code()
    End Sub

    Function shape34_shape() As Boolean
        img = Image.FromFile(Environment.CurrentDirectory & "/shape/shape34c.gif")
        shape1.Image = img
        hide1()
        lv()
        hv()
    End Function
    '********************************************

    Private Sub SHAPE63_DATA()
        ' shape63_shape shows h, h1, L, L1 and R, so both rules compare typed values. R is copied
        ' but not checked.
        If (height0 > height1) Then
            If (lenght > lenght1) Then
                shape_code()
                OrdersFrm.wronge_entry = 0
            Else
                MsgBox("l1 has to smaller than  l", , )
                OrdersFrm.wronge_entry = 1
            End If
        Else
            MsgBox("h1 has to be smaller than h", , )
            OrdersFrm.wronge_entry = 1
        End If
    End Sub

    Private Sub SHAPE37_DATA()
        ' Only the length rule applies to shapes 37 and 38. h is shown and copied but not
        ' compared. For example, L=80 with L1=80 fails.
        If (lenght > lenght1) Then
            shape_code()
            OrdersFrm.wronge_entry = 0
        Else
            MsgBox("l1 has to be smaller than l", , )
            OrdersFrm.wronge_entry = 1
        End If
    End Sub

    Function shape37_shape() As Boolean
        img = Image.FromFile(Environment.CurrentDirectory & "/shape/shape37c.gif")
        shape1.Image = img
        hide1()
        l1v()
        hv()
        lv()

    End Function

    Private Sub SHAPE38_DATA()
        If (lenght > lenght1) Then
            shape_code()
            OrdersFrm.wronge_entry = 0
        Else
            MsgBox("l1 has to smaller than  l", , )
            OrdersFrm.wronge_entry = 1
        End If
    End Sub

    Function shape38_shape() As Boolean
        img = Image.FromFile(Environment.CurrentDirectory & "/shape/shape38c.gif")
        shape1.Image = img
        hide1()
        l1v()
        hv()
        lv()
    End Function
    '*******************************************

    Private Sub SHAPE40_DATA()
        If (height0 > height1) Then
            If (lenght > lenght1) Then
                shape_code()
                OrdersFrm.wronge_entry = 0
            Else
                MsgBox("l1 has to smaller than  l", , )
                OrdersFrm.wronge_entry = 1
            End If
        Else
            MsgBox("h1 has to be smaller than h", , )
            OrdersFrm.wronge_entry = 1
        End If
    End Sub

    ''' <summary>
    ''' Shape 40 shows h2 as well, but SHAPE40_DATA checks only h against h1 and L against L1.
    ''' </summary>
    Function shape40_shape() As Boolean
        img = Image.FromFile(Environment.CurrentDirectory & "/shape/shape40c.gif")
        shape1.Image = img
        hide1()
        l1v()
        hv()
        lv()
        h1v()
        h2v()
    End Function
    '******************************

    Private Sub SHAPE41_DATA()
        ' Shapes 41 to 62 run no check and leave wronge_entry unchanged. Any Integer in the
        ' visible boxes, including 0 or a negative number, is accepted.
        shape_code()
    End Sub

    Function shape41_shape() As Boolean
        img = Image.FromFile(Environment.CurrentDirectory & "/shape/shape41c.gif")
        shape1.Image = img
        hide1()
        lv()
        hv()
        l1v()
        l2v()
    End Function
    '*******************************

    Private Sub SHAPE42_DATA()
        shape_code()
    End Sub

    Function shape42_shape() As Boolean
        img = Image.FromFile(Environment.CurrentDirectory & "/shape/shape42c.gif")
        shape1.Image = img
        hide1()
        lv()
        hv()
        h1v()
        h2v()
        l1v()
        ' Shape 42 shows six boxes: every height and length but no radius.
        l2v()
    End Function
    '******************************

    Private Sub SHAPE43_DATA()
        shape_code()
    End Sub

    Function shape43_shape() As Boolean
        img = Image.FromFile(Environment.CurrentDirectory & "/shape/shape43c.gif")
        shape1.Image = img
        hide1()
        lv()
        hv()
        l1v()
    End Function
    '*********************************

    Private Sub SHAPE45_DATA()
        shape_code()
    End Sub

    Function shape45_shape() As Boolean
        img = Image.FromFile(Environment.CurrentDirectory & "/shape/shape45c.gif")
        shape1.Image = img
        hide1()
        lv()
        hv()
        l1v()
        l2v()
    End Function
    '*******************************

    Private Sub SHAPE46_DATA()
        shape_code()
    End Sub

    Function shape46_shape() As Boolean
        img = Image.FromFile(Environment.CurrentDirectory & "/shape/shape46c.gif")
        shape1.Image = img
        hide1()
        lv()
        hv()
        l1v()
        l2v()
    End Function

    '******************************

    Private Sub SHAPE47_DATA()
        shape_code()
    End Sub

    Function shape47_shape() As Boolean
        img = Image.FromFile(Environment.CurrentDirectory & "/shape/shape47c.gif")
        shape1.Image = img
        hide1()
        lv()
        hv()
        h1v()
        l1v()
        l2v()
    End Function
    '******************************

    Private Sub SHAPE48_DATA()
        shape_code()
    End Sub

    Function shape48_shape() As Boolean
        img = Image.FromFile(Environment.CurrentDirectory & "/shape/shape48c.gif")
        shape1.Image = img
        hide1()
        lv()
        hv()
        h1v()
        h2v()
        l1v()
        ' Shape 48 reveals the same six boxes as shape 42.
        l2v()
    End Function

    Private Sub SHAPE49_DATA()
        shape_code()
    End Sub

    Function shape49_shape() As Boolean
        img = Image.FromFile(Environment.CurrentDirectory & "/shape/shape49c.gif")
        shape1.Image = img
        hide1()
        lv()
        hv()
        h1v()
        l1v()
        l2v()
    End Function

    Private Sub SHAPE50_DATA()
        shape_code()
    End Sub

    Function shape50_shape() As Boolean
        img = Image.FromFile(Environment.CurrentDirectory & "/shape/shape50c.gif")
        shape1.Image = img
        hide1()
        lv()
        hv()
    End Function
    '*************************
    Private Sub SHAPE51_DATA()
        shape_code()
    End Sub

    Function shape51_shape() As Boolean
        img = Image.FromFile(Environment.CurrentDirectory & "/shape/shape51c.gif")
        shape1.Image = img
        hide1()
        lv()
        ' Only L and R are shown for shape 51.
        rv()
    End Function

    Private Sub SHAPE52_DATA()
        shape_code()
    End Sub

    Function shape52_shape() As Boolean
        img = Image.FromFile(Environment.CurrentDirectory & "/shape/shape52c.gif")
        shape1.Image = img
        hide1()
        lv()
        hv()
        rv()
        r1v()
    End Function
    Private Sub SHAPE53_DATA()
        shape_code()
    End Sub

    Function shape53_shape() As Boolean
        img = Image.FromFile(Environment.CurrentDirectory & "/shape/shape53c.gif")
        shape1.Image = img
        hide1()
        lv()
        hv()
    End Function

    Private Sub SHAPE54_DATA()
        shape_code()
    End Sub

    Function shape54_shape() As Boolean
        img = Image.FromFile(Environment.CurrentDirectory & "/shape/shape54c.gif")
        shape1.Image = img
        hide1()
        ' Shape 54 hides both L and h, so lenght and height0 reach OrdersFrm as 0 while L1, h1, L2
        ' and h2 carry the typed values.
        l1v()
        h1v()
        l2v()
        h2v()
    End Function
    '************************

    Private Sub SHAPE55_DATA()
        shape_code()
    End Sub

    Function shape55_shape() As Boolean
        img = Image.FromFile(Environment.CurrentDirectory & "/shape/shape55c.gif")
        shape1.Image = img
        hide1()
        lv()
        hv()
        rv()
        r1v()
        r2v()
        ' Shapes 55 and 56 show all four radius boxes together with L and h.
        r3v()
    End Function

    Private Sub SHAPE56_DATA()
        shape_code()
    End Sub

    Function shape56_shape() As Boolean
        img = Image.FromFile(Environment.CurrentDirectory & "/shape/shape56c.gif")
        shape1.Image = img
        hide1()
        lv()
        hv()
        rv()
        r1v()
        r2v()
        r3v()
    End Function
    '************************************
    Private Sub SHAPE57_DATA()
        shape_code()
    End Sub

    Function shape57_shape() As Boolean
        img = Image.FromFile(Environment.CurrentDirectory & "/shape/shape57c.gif")
        shape1.Image = img
        hide1()
        lv()
        hv()
        rv()
        r1v()
        r2v()
        ' Shapes 57 and 58 show three radii plus h1, but leave R3 hidden, so rad3 is 0.
        h1v()
    End Function

    Private Sub SHAPE58_DATA()
        shape_code()
    End Sub

    Function shape58_shape() As Boolean
        img = Image.FromFile(Environment.CurrentDirectory & "/shape/shape58c.gif")
        shape1.Image = img
        hide1()
        lv()
        hv()
        rv()
        r1v()
        r2v()
        h1v()
    End Function
    '************************************
    Private Sub SHAPE59_DATA()
        shape_code()
    End Sub

    Function shape59_shape() As Boolean
        img = Image.FromFile(Environment.CurrentDirectory & "/shape/shape59c.gif")
        shape1.Image = img
        hide1()
        ' h is the only size shown for shape 59.
        hv()
    End Function
    Private Sub SHAPE60_DATA()
        shape_code()
    End Sub

    Function shape60_shape() As Boolean
        img = Image.FromFile(Environment.CurrentDirectory & "/shape/shape60c.gif")
        shape1.Image = img
        hide1()
        lv()
        hv()
        h1v()
    End Function
    Private Sub SHAPE61_DATA()
        shape_code()
    End Sub

    Function shape61_shape() As Boolean
        img = Image.FromFile(Environment.CurrentDirectory & "/shape/shape61c.gif")
        shape1.Image = img
        hide1()
        lv()
        hv()
        rv()
    End Function

    Private Sub SHAPE62_DATA()
        shape_code()
    End Sub

    Function shape62_shape() As Boolean
        img = Image.FromFile(Environment.CurrentDirectory & "/shape/shape62c.gif")
        shape1.Image = img
        hide1()
        lv()
        ' Shape 62 shows L with two radii, and no height.
        rv()
        r1v()
    End Function
    Function shape63_shape() As Boolean
        img = Image.FromFile(Environment.CurrentDirectory & "/shape/shape63c.gif")
        shape1.Image = img
        hide1()
        l1v()
        hv()
        lv()
        rv()
        h1v()
    End Function

    Private Sub SHAPE44_DATA()
        ' No rule is checked for shape 44, although shape44_shape shows L, L1 and L2, the set
        ' shapes 5 and 6 test for L > L1 + L2.
        shape_code()
    End Sub

    Function shape44_shape() As Boolean
        img = Image.FromFile(Environment.CurrentDirectory & "/shape/shape44c.gif")
        shape1.Image = img
        hide1()
        l1v()
        hv()
        lv()
        l2v()
    End Function


    ' ************************
    Function shape_name() As Boolean

        ' Val reads the leading number in the text and ignores spaces, so "12abc" gives 12 and
        ' text with no leading number gives 0. Val returns a Double, and assigning it to the
        ' Integer rounds it, so "7.6" selects shape 8.
        shapenm = Val(OrdersFrm.shapenobx1.Text)


        ' Shape 0 clears wronge_entry and returns True, and no picture or box set is loaded. Every
        ' other path leaves the result False.
        If (shapenm = 0) Then
            OrdersFrm.wronge_entry = 0
            shape_name = True
        End If

        If (shapenm = 1) Then
            shape1_shape()
        End If
        If (shapenm = 2) Then
            shape2_shape()
        End If
        If (shapenm = 3) Then
            shape3_shape()
        End If
        If (shapenm = 4) Then
            shape4_shape()
        End If
        If (shapenm = 5) Then
            shape5_shape()
        End If
        If (shapenm = 6) Then
            shape6_shape()
        End If
        If (shapenm = 7) Then
            shape7_shape()
        End If
        If (shapenm = 8) Then
            shape8_shape()
        End If
        If (shapenm = 9) Then
            shape9_shape()
        End If
        If (shapenm = 10) Then
            shape10_shape()
        End If
        If (shapenm = 11) Then
            shape11_shape()
        End If
        If (shapenm = 12) Then
            shape12_shape()
        End If
        If (shapenm = 13) Then
            shape13_shape()
        End If
        If (shapenm = 14) Then
            shape14_shape()
        End If
        If (shapenm = 15) Then
            shape15_shape()
        End If
        If (shapenm = 16) Then
            shape16_shape()
        End If
        If (shapenm = 17) Then
            shape17_shape()
        End If
        If (shapenm = 18) Then
            shape18_shape()
        End If
        If (shapenm = 19) Then
            shape19_shape()
        End If
        If (shapenm = 20) Then
            shape20_shape()
        End If
        If (shapenm = 21) Then
            shape21_shape()
        End If
        If (shapenm = 22) Then
            shape22_shape()
        End If
        If (shapenm = 23) Then
            shape23_shape()
        End If
        If (shapenm = 24) Then
            shape24_shape()
        End If
        If (shapenm = 25) Then
            shape25_shape()
        End If
        If (shapenm = 26) Then
            shape26_shape()
        End If
        If (shapenm = 27) Then
            shape27_shape()
        End If
        If (shapenm = 28) Then
            shape28_shape()
        End If
        If (shapenm = 29) Then
            shape29_shape()
        End If
        ' 30, 31, 32, 35, 36 and 39 have no picture and close the form through SHAPE_NOT_VALID.
        ' Negative numbers and numbers above 63 match no branch, so the form opens without a
        ' picture and without changing box visibility.
        If (shapenm = 30) Then
            SHAPE_NOT_VALID()
        End If
        If (shapenm = 31) Then
            SHAPE_NOT_VALID()
        End If
        If (shapenm = 32) Then
            SHAPE_NOT_VALID()
        End If
        If (shapenm = 33) Then
            shape33_shape()
        End If
        If (shapenm = 34) Then
            shape34_shape()
        End If
        If (shapenm = 35) Then
            SHAPE_NOT_VALID()
        End If
        If (shapenm = 36) Then
            SHAPE_NOT_VALID()
        End If
        If (shapenm = 37) Then
            shape37_shape()
        End If
        If (shapenm = 38) Then
            shape38_shape()
        End If
        If (shapenm = 39) Then
            SHAPE_NOT_VALID()
        End If
        If (shapenm = 40) Then
            shape40_shape()
        End If
        If (shapenm = 41) Then
            shape41_shape()
        End If
        If (shapenm = 42) Then
            shape42_shape()
        End If
        If (shapenm = 43) Then
            shape43_shape()
        End If
        If (shapenm = 44) Then
            shape44_shape()
        End If
        If (shapenm = 45) Then
            shape45_shape()
        End If
        If (shapenm = 46) Then
            shape46_shape()
        End If
        If (shapenm = 47) Then
            shape47_shape()
        End If
        If (shapenm = 48) Then
            shape48_shape()
        End If
        If (shapenm = 49) Then
            shape49_shape()
        End If
        If (shapenm = 50) Then
            shape50_shape()
        End If
        If (shapenm = 51) Then
            shape51_shape()
        End If
        If (shapenm = 52) Then
            shape52_shape()
        End If
        If (shapenm = 53) Then
            shape53_shape()
        End If
        If (shapenm = 54) Then
            shape54_shape()
        End If
        If (shapenm = 55) Then
            shape55_shape()
        End If
        If (shapenm = 56) Then
            shape56_shape()
        End If
        If (shapenm = 57) Then
            shape57_shape()
        End If
        If (shapenm = 58) Then
            shape58_shape()
        End If
        If (shapenm = 59) Then
            shape59_shape()
        End If
        If (shapenm = 60) Then
            shape60_shape()
        End If
        If (shapenm = 61) Then
            shape61_shape()
        End If
        If (shapenm = 62) Then
            shape62_shape()
        End If
        If (shapenm = 63) Then
            shape63_shape()
        End If

    End Function

    '******************************************
    Private Sub Shape1frm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        Dim keyvalue As Char
        keyvalue = e.KeyChar
        ' Setting KeyChar to NullChar swallows the "+" so it never lands in a size box, then OK is
        ' clicked.
        If keyvalue = "+" Then
            ' The form's KeyPress sees keys typed into the boxes only when KeyPreview is on for
            ' the form.
            e.KeyChar = ControlChars.NullChar
            OKbtn.PerformClick()
        ElseIf e.KeyChar = ControlChars.Cr Then
            ' Enter acts like Tab, moving focus to the next control instead of confirming.
            Me.ProcessTabKey(True)
        End If

    End Sub
    '******************************************

    Private Sub CANCEL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CANCEL.Click
        ' Moves focus on before the form closes.
        next_box()
        OrdersFrm.shapenobx1.ResetText()
        ' Both the text and the numeric value are reset, so the shape number reads 0 either way on
        ' OrdersFrm.
        OrdersFrm.shapenobx1.Value = 0
        OrdersFrm.WidthTxt.Enabled = True
        OrdersFrm.LengthTxt.Enabled = True
        ' shape_code is not called on this path, so OrdersFrm keeps the sizes it had before the
        ' form opened, and wronge_entry is not changed.
        Me.Close()
    End Sub
End Class
