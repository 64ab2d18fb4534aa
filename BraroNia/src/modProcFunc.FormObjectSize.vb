''' <summary>
''' Fills size lookup tables, one two-dimensional array per kind of control, with a font size, a
''' width and a height for each entry. The first index picks one element or style of that kind, such
''' as one form or one button shape. The second index, 1 to 3, picks one of three size levels whose
''' fonts mostly step 8, 10, 12. Every value is a literal, and nothing here reads an entry back,
''' computes anything or checks a range, so running it again just rewrites the same numbers. Any
''' layout code that reads these tables sees these values only after this routine has run.
''' </summary>
Module modProcFunc
    ''' <summary>
    ''' Writes every entry kind by kind. The order has no effect, because no assignment reads an
    ''' earlier one. Only first indices from 1 upward and second indices 1 to 3 are set, so index 0
    ''' in either dimension is never written here. A lookup with a level outside 1 to 3, or a row
    ''' past the last one listed for a kind, gets no value from this routine.
    ''' </summary>
    Public Sub prFormObjectSize()
        '### FORM SIZE ###
        arrSizeForm(1, 1).sFont = 8 : arrSizeForm(1, 1).sWidth = 660 : arrSizeForm(1, 1).sHeight = 465 'Setting Application Form
        ' Level 2 of the settings form is 160 wider and 65 taller than level 1 (820 - 660, 530 -
        ' 465), and level 3 adds another 100 in each direction (920 x 630).
        arrSizeForm(1, 2).sFont = 10 : arrSizeForm(1, 2).sWidth = 820 : arrSizeForm(1, 2).sHeight = 530 'Setting Application Form
        arrSizeForm(1, 3).sFont = 12 : arrSizeForm(1, 3).sWidth = 920 : arrSizeForm(1, 3).sHeight = 630 'Setting Application Form

        ' Tool Configuration is a form whose height does not rise with the level: level 2 is 530
        ' against 615 at level 1. Its level 2 and 3 sizes (1070 x 530, 1170 x 630) are the same
        ' numbers as the Product Database rows below.
        arrSizeForm(2, 1).sFont = 8 : arrSizeForm(2, 1).sWidth = 805 : arrSizeForm(2, 1).sHeight = 615 'Tool Configuration
        arrSizeForm(2, 2).sFont = 10 : arrSizeForm(2, 2).sWidth = 1070 : arrSizeForm(2, 2).sHeight = 530 'Tool Configuration
        arrSizeForm(2, 3).sFont = 12 : arrSizeForm(2, 3).sWidth = 1170 : arrSizeForm(2, 3).sHeight = 630 'Tool Configuration

        ' Product Database level 1 is larger than level 2 in both directions (1080 x 620 against
        ' 1070 x 530), so code reading this table cannot assume that a higher level gives a bigger
        ' form.
        arrSizeForm(3, 1).sFont = 8 : arrSizeForm(3, 1).sWidth = 1080 : arrSizeForm(3, 1).sHeight = 620 'Product Database
        arrSizeForm(3, 2).sFont = 10 : arrSizeForm(3, 2).sWidth = 1070 : arrSizeForm(3, 2).sHeight = 530 'Product Database
        arrSizeForm(3, 3).sFont = 12 : arrSizeForm(3, 3).sWidth = 1170 : arrSizeForm(3, 3).sHeight = 630 'Product Database

        ' The confirmation form grows in uneven steps: width 490, 600, 700 and height 290, 350,
        ' 400.
        arrSizeForm(4, 1).sFont = 8 : arrSizeForm(4, 1).sWidth = 490 : arrSizeForm(4, 1).sHeight = 290 'Database Confirmation
        arrSizeForm(4, 2).sFont = 10 : arrSizeForm(4, 2).sWidth = 600 : arrSizeForm(4, 2).sHeight = 350 'Database Confirmation
        arrSizeForm(4, 3).sFont = 12 : arrSizeForm(4, 3).sWidth = 700 : arrSizeForm(4, 3).sHeight = 400 'Database Confirmation

        ' Loading form widths rise by 55 and then 50 (545, 600, 650), while heights rise by a
        ' steady 30 (300, 330, 360).
        arrSizeForm(5, 1).sFont = 8 : arrSizeForm(5, 1).sWidth = 545 : arrSizeForm(5, 1).sHeight = 300 'Loading Form
        arrSizeForm(5, 2).sFont = 10 : arrSizeForm(5, 2).sWidth = 600 : arrSizeForm(5, 2).sHeight = 330 'Loading Form
        arrSizeForm(5, 3).sFont = 12 : arrSizeForm(5, 3).sWidth = 650 : arrSizeForm(5, 3).sHeight = 360 'Loading Form

        '### PICTUREBOX SIZE ###
        arrSizePictureBox(1, 1).sFont = 8 : arrSizePictureBox(1, 1).sWidth = 180 : arrSizePictureBox(1, 1).sHeight = 50 'Logo
        ' Each logo level adds 20 to the width and 5 to the height. The same 50, 55, 60 heights
        ' appear again for the first panel row.
        arrSizePictureBox(1, 2).sFont = 10 : arrSizePictureBox(1, 2).sWidth = 200 : arrSizePictureBox(1, 2).sHeight = 55 'Logo
        arrSizePictureBox(1, 3).sFont = 12 : arrSizePictureBox(1, 3).sWidth = 220 : arrSizePictureBox(1, 3).sHeight = 60 'Logo

        ' The 22, 24, 26 heights used here are the common single-line height found in most button,
        ' text box, label, combo box and numeric rows below.
        arrSizePictureBox(2, 1).sFont = 8 : arrSizePictureBox(2, 1).sWidth = 100 : arrSizePictureBox(2, 1).sHeight = 22 'ok/cancel
        arrSizePictureBox(2, 2).sFont = 10 : arrSizePictureBox(2, 2).sWidth = 120 : arrSizePictureBox(2, 2).sHeight = 24 'ok/cancel
        arrSizePictureBox(2, 3).sFont = 12 : arrSizePictureBox(2, 3).sWidth = 140 : arrSizePictureBox(2, 3).sHeight = 26 'ok/cancel

        ' At every level the left/right picture box is exactly half the width of the ok/cancel one
        ' (50 against 100, 60 against 120, 70 against 140), with the same height.
        arrSizePictureBox(3, 1).sFont = 8 : arrSizePictureBox(3, 1).sWidth = 50 : arrSizePictureBox(3, 1).sHeight = 22 'left/right
        arrSizePictureBox(3, 2).sFont = 10 : arrSizePictureBox(3, 2).sWidth = 60 : arrSizePictureBox(3, 2).sHeight = 24 'left/right
        arrSizePictureBox(3, 3).sFont = 12 : arrSizePictureBox(3, 3).sWidth = 70 : arrSizePictureBox(3, 3).sHeight = 26 'left/right

        '### TABCONTROL SIZE ###
        arrSizeTabControl(1, 1).sFont = 8 : arrSizeTabControl(1, 1).sWidth = 630 : arrSizeTabControl(1, 1).sHeight = 325 'large
        arrSizeTabControl(1, 2).sFont = 10 : arrSizeTabControl(1, 2).sWidth = 710 : arrSizeTabControl(1, 2).sHeight = 360 'large
        arrSizeTabControl(1, 3).sFont = 12 : arrSizeTabControl(1, 3).sWidth = 740 : arrSizeTabControl(1, 3).sHeight = 390 'large

        ' The default row grows by 30 in width per level (845, 875, 905).
        arrSizeTabControl(2, 1).sFont = 8 : arrSizeTabControl(2, 1).sWidth = 845 : arrSizeTabControl(2, 1).sHeight = 325 'Default
        arrSizeTabControl(2, 2).sFont = 10 : arrSizeTabControl(2, 2).sWidth = 875 : arrSizeTabControl(2, 2).sHeight = 360 'Default
        arrSizeTabControl(2, 3).sFont = 12 : arrSizeTabControl(2, 3).sWidth = 905 : arrSizeTabControl(2, 3).sHeight = 390 'Default

        ' Only level 1 of the wide row is distinct (1050). Its level 2 and 3 entries carry the
        ' same 875 x 360 and 905 x 390 as the default row, so wide and default tab controls come
        ' out the same size at those levels.
        arrSizeTabControl(3, 1).sFont = 8 : arrSizeTabControl(3, 1).sWidth = 1050 : arrSizeTabControl(3, 1).sHeight = 325 'Wide
        arrSizeTabControl(3, 2).sFont = 10 : arrSizeTabControl(3, 2).sWidth = 875 : arrSizeTabControl(3, 2).sHeight = 360 'Default
        arrSizeTabControl(3, 3).sFont = 12 : arrSizeTabControl(3, 3).sWidth = 905 : arrSizeTabControl(3, 3).sHeight = 390 'Default

        ' The small row has its own shorter heights, rising by 10 per level (235, 245, 255).
        arrSizeTabControl(4, 1).sFont = 8 : arrSizeTabControl(4, 1).sWidth = 515 : arrSizeTabControl(4, 1).sHeight = 235 'small
        arrSizeTabControl(4, 2).sFont = 10 : arrSizeTabControl(4, 2).sWidth = 525 : arrSizeTabControl(4, 2).sHeight = 245 'small
        arrSizeTabControl(4, 3).sFont = 12 : arrSizeTabControl(4, 3).sWidth = 545 : arrSizeTabControl(4, 3).sHeight = 255 'small

        '### GROUPBOX SIZE ###
        arrSizeGroupBox(1, 1).sFont = 8 : arrSizeGroupBox(1, 1).sWidth = 420 : arrSizeGroupBox(1, 1).sHeight = 44 'h1
        ' The h1 group box is a short strip whose height grows by only 2 per level (44, 46, 48)
        ' while its width grows by 50 and then 60.
        arrSizeGroupBox(1, 2).sFont = 10 : arrSizeGroupBox(1, 2).sWidth = 470 : arrSizeGroupBox(1, 2).sHeight = 46 'h1
        arrSizeGroupBox(1, 3).sFont = 12 : arrSizeGroupBox(1, 3).sWidth = 530 : arrSizeGroupBox(1, 3).sHeight = 48 'h1

        ' Rows 2 to 5 share heights 285, 330, 370 by level. f1 keeps width 250 at levels 1 and 2,
        ' so only its height changes between them.
        arrSizeGroupBox(2, 1).sFont = 8 : arrSizeGroupBox(2, 1).sWidth = 250 : arrSizeGroupBox(2, 1).sHeight = 285 'f1
        arrSizeGroupBox(2, 2).sFont = 10 : arrSizeGroupBox(2, 2).sWidth = 250 : arrSizeGroupBox(2, 2).sHeight = 330 'f1
        arrSizeGroupBox(2, 3).sFont = 12 : arrSizeGroupBox(2, 3).sWidth = 270 : arrSizeGroupBox(2, 3).sHeight = 370 'f1

        ' f2 widens sharply from level 1 to level 2 (355 to 540, a rise of 185) and then by 60 to
        ' 600.
        arrSizeGroupBox(3, 1).sFont = 8 : arrSizeGroupBox(3, 1).sWidth = 355 : arrSizeGroupBox(3, 1).sHeight = 285 'f2
        arrSizeGroupBox(3, 2).sFont = 10 : arrSizeGroupBox(3, 2).sWidth = 540 : arrSizeGroupBox(3, 2).sHeight = 330 'f2
        arrSizeGroupBox(3, 3).sFont = 12 : arrSizeGroupBox(3, 3).sWidth = 600 : arrSizeGroupBox(3, 3).sHeight = 370 'f2

        ' f3 and f4 hold identical values at every level (610 x 285, 735 x 330, 755 x 370). Rows
        ' 12 to 14 below repeat the same triple.
        arrSizeGroupBox(4, 1).sFont = 8 : arrSizeGroupBox(4, 1).sWidth = 610 : arrSizeGroupBox(4, 1).sHeight = 285 'f3
        arrSizeGroupBox(4, 2).sFont = 10 : arrSizeGroupBox(4, 2).sWidth = 735 : arrSizeGroupBox(4, 2).sHeight = 330 'f3
        arrSizeGroupBox(4, 3).sFont = 12 : arrSizeGroupBox(4, 3).sWidth = 755 : arrSizeGroupBox(4, 3).sHeight = 370 'f3

        arrSizeGroupBox(5, 1).sFont = 8 : arrSizeGroupBox(5, 1).sWidth = 610 : arrSizeGroupBox(5, 1).sHeight = 285 'f4
        arrSizeGroupBox(5, 2).sFont = 10 : arrSizeGroupBox(5, 2).sWidth = 735 : arrSizeGroupBox(5, 2).sHeight = 330 'f4
        arrSizeGroupBox(5, 3).sFont = 12 : arrSizeGroupBox(5, 3).sWidth = 755 : arrSizeGroupBox(5, 3).sHeight = 370 'f4

        ' e1 uses its own smaller height steps of 15 (285, 300, 315), unlike the 285, 330, 370 of
        ' the f rows.
        arrSizeGroupBox(6, 1).sFont = 8 : arrSizeGroupBox(6, 1).sWidth = 250 : arrSizeGroupBox(6, 1).sHeight = 285 'e1
        arrSizeGroupBox(6, 2).sFont = 10 : arrSizeGroupBox(6, 2).sWidth = 330 : arrSizeGroupBox(6, 2).sHeight = 300 'e1
        arrSizeGroupBox(6, 3).sFont = 12 : arrSizeGroupBox(6, 3).sWidth = 345 : arrSizeGroupBox(6, 3).sHeight = 315 'e1

        ' e2 differs from e1 only at level 1 (415 wide against 250). Its level 2 and 3 entries are
        ' copies of e1's 330 x 300 and 345 x 315.
        arrSizeGroupBox(7, 1).sFont = 8 : arrSizeGroupBox(7, 1).sWidth = 415 : arrSizeGroupBox(7, 1).sHeight = 285 'e2
        arrSizeGroupBox(7, 2).sFont = 10 : arrSizeGroupBox(7, 2).sWidth = 330 : arrSizeGroupBox(7, 2).sHeight = 300 'e1
        arrSizeGroupBox(7, 3).sFont = 12 : arrSizeGroupBox(7, 3).sWidth = 345 : arrSizeGroupBox(7, 3).sHeight = 315 'e1

        ' d1 is a wide, low box: heights 150, 170, 190 against widths 885, 1080, 1105.
        arrSizeGroupBox(8, 1).sFont = 8 : arrSizeGroupBox(8, 1).sWidth = 885 : arrSizeGroupBox(8, 1).sHeight = 150 'd1
        arrSizeGroupBox(8, 2).sFont = 10 : arrSizeGroupBox(8, 2).sWidth = 1080 : arrSizeGroupBox(8, 2).sHeight = 170 'd1
        arrSizeGroupBox(8, 3).sFont = 12 : arrSizeGroupBox(8, 3).sWidth = 1105 : arrSizeGroupBox(8, 3).sHeight = 190 'd1

        ' d2 differs from d1 only at level 1 (1050 against 885 wide). Levels 2 and 3 are the same
        ' 1080 x 170 and 1105 x 190.
        arrSizeGroupBox(9, 1).sFont = 8 : arrSizeGroupBox(9, 1).sWidth = 1050 : arrSizeGroupBox(9, 1).sHeight = 150 'd2
        arrSizeGroupBox(9, 2).sFont = 10 : arrSizeGroupBox(9, 2).sWidth = 1080 : arrSizeGroupBox(9, 2).sHeight = 170 'd1
        arrSizeGroupBox(9, 3).sFont = 12 : arrSizeGroupBox(9, 3).sWidth = 1105 : arrSizeGroupBox(9, 3).sHeight = 190 'd1

        ' cp1 is wider at level 1 (865) than at level 2 (735). Its level 2 and 3 values are the f3
        ' values, so the box narrows as the level goes up from 1 to 2.
        arrSizeGroupBox(10, 1).sFont = 8 : arrSizeGroupBox(10, 1).sWidth = 865 : arrSizeGroupBox(10, 1).sHeight = 285 'cp1
        arrSizeGroupBox(10, 2).sFont = 10 : arrSizeGroupBox(10, 2).sWidth = 735 : arrSizeGroupBox(10, 2).sHeight = 330 'cp1
        arrSizeGroupBox(10, 3).sFont = 12 : arrSizeGroupBox(10, 3).sWidth = 755 : arrSizeGroupBox(10, 3).sHeight = 370 'cp1

        ' cp2 differs from cp1 only at level 1 (1030 wide). Levels 2 and 3 repeat cp1, and
        ' therefore f3.
        arrSizeGroupBox(11, 1).sFont = 8 : arrSizeGroupBox(11, 1).sWidth = 1030 : arrSizeGroupBox(11, 1).sHeight = 285 'cp2
        arrSizeGroupBox(11, 2).sFont = 10 : arrSizeGroupBox(11, 2).sWidth = 735 : arrSizeGroupBox(11, 2).sHeight = 330 'cp1
        arrSizeGroupBox(11, 3).sFont = 12 : arrSizeGroupBox(11, 3).sWidth = 755 : arrSizeGroupBox(11, 3).sHeight = 370 'cp1

        ' Rows 12, 13 and 14 are the same 610 x 285, 735 x 330, 755 x 370 triple as f3 and f4.
        ' Changing one of these rows does not change the others.
        arrSizeGroupBox(12, 1).sFont = 8 : arrSizeGroupBox(12, 1).sWidth = 610 : arrSizeGroupBox(12, 1).sHeight = 285 'memory Information
        arrSizeGroupBox(12, 2).sFont = 10 : arrSizeGroupBox(12, 2).sWidth = 735 : arrSizeGroupBox(12, 2).sHeight = 330 'memory Information
        arrSizeGroupBox(12, 3).sFont = 12 : arrSizeGroupBox(12, 3).sWidth = 755 : arrSizeGroupBox(12, 3).sHeight = 370 'memory Information

        arrSizeGroupBox(13, 1).sFont = 8 : arrSizeGroupBox(13, 1).sWidth = 610 : arrSizeGroupBox(13, 1).sHeight = 285 'memory Checksum
        arrSizeGroupBox(13, 2).sFont = 10 : arrSizeGroupBox(13, 2).sWidth = 735 : arrSizeGroupBox(13, 2).sHeight = 330 'memory Checksum
        arrSizeGroupBox(13, 3).sFont = 12 : arrSizeGroupBox(13, 3).sWidth = 755 : arrSizeGroupBox(13, 3).sHeight = 370 'memory Checksum

        arrSizeGroupBox(14, 1).sFont = 8 : arrSizeGroupBox(14, 1).sWidth = 610 : arrSizeGroupBox(14, 1).sHeight = 285 'ecg information
        arrSizeGroupBox(14, 2).sFont = 10 : arrSizeGroupBox(14, 2).sWidth = 735 : arrSizeGroupBox(14, 2).sHeight = 330 'ecg information
        arrSizeGroupBox(14, 3).sFont = 12 : arrSizeGroupBox(14, 3).sWidth = 755 : arrSizeGroupBox(14, 3).sHeight = 370 'ecg information

        ' The tx frame grows by 20 in both width and height at each level (345 x 125, 365 x 145,
        ' 385 x 165).
        arrSizeGroupBox(15, 1).sFont = 8 : arrSizeGroupBox(15, 1).sWidth = 345 : arrSizeGroupBox(15, 1).sHeight = 125 'tx frame
        arrSizeGroupBox(15, 2).sFont = 10 : arrSizeGroupBox(15, 2).sWidth = 365 : arrSizeGroupBox(15, 2).sHeight = 145 'tx frame
        arrSizeGroupBox(15, 3).sFont = 12 : arrSizeGroupBox(15, 3).sWidth = 385 : arrSizeGroupBox(15, 3).sHeight = 165 'tx frame

        ' tx setting has its own level 1 size (460 x 235) but takes the f3 values at levels 2 and
        ' 3, a jump of 275 in width from level 1 to level 2.
        arrSizeGroupBox(16, 1).sFont = 8 : arrSizeGroupBox(16, 1).sWidth = 460 : arrSizeGroupBox(16, 1).sHeight = 235 'tx setting
        arrSizeGroupBox(16, 2).sFont = 10 : arrSizeGroupBox(16, 2).sWidth = 735 : arrSizeGroupBox(16, 2).sHeight = 330 'tx setting
        arrSizeGroupBox(16, 3).sFont = 12 : arrSizeGroupBox(16, 3).sWidth = 755 : arrSizeGroupBox(16, 3).sHeight = 370 'tx setting

        ' tx info widths rise by 20 per level, while heights rise by 25 and then 15 (195, 220,
        ' 235).
        arrSizeGroupBox(17, 1).sFont = 8 : arrSizeGroupBox(17, 1).sWidth = 495 : arrSizeGroupBox(17, 1).sHeight = 195 'tx info
        arrSizeGroupBox(17, 2).sFont = 10 : arrSizeGroupBox(17, 2).sWidth = 515 : arrSizeGroupBox(17, 2).sHeight = 220 'tx info
        arrSizeGroupBox(17, 3).sFont = 12 : arrSizeGroupBox(17, 3).sWidth = 535 : arrSizeGroupBox(17, 3).sHeight = 235 'tx info

        '### PANEL SIZE ###
        arrSizePanel(1, 1).sFont = 8 : arrSizePanel(1, 1).sWidth = 220 : arrSizePanel(1, 1).sHeight = 50 'slide settings setting
        ' This panel grows like the logo picture box: 20 wider and 5 taller per level, with the
        ' same 50, 55, 60 heights.
        arrSizePanel(1, 2).sFont = 10 : arrSizePanel(1, 2).sWidth = 240 : arrSizePanel(1, 2).sHeight = 55 'slide settings setting
        arrSizePanel(1, 3).sFont = 12 : arrSizePanel(1, 3).sWidth = 260 : arrSizePanel(1, 3).sHeight = 60 'slide settings setting

        arrSizePanel(2, 1).sFont = 8 : arrSizePanel(2, 1).sWidth = 80 : arrSizePanel(2, 1).sHeight = 270 'border line 1
        arrSizePanel(2, 2).sFont = 10 : arrSizePanel(2, 2).sWidth = 120 : arrSizePanel(2, 2).sHeight = 290 'border line 1
        arrSizePanel(2, 3).sFont = 12 : arrSizePanel(2, 3).sWidth = 140 : arrSizePanel(2, 3).sHeight = 310 'border line 1

        arrSizePanel(3, 1).sFont = 8 : arrSizePanel(3, 1).sWidth = 550 : arrSizePanel(3, 1).sHeight = 20 'border line 2
        arrSizePanel(3, 2).sFont = 10 : arrSizePanel(3, 2).sWidth = 600 : arrSizePanel(3, 2).sHeight = 25 'border line 2
        arrSizePanel(3, 3).sFont = 12 : arrSizePanel(3, 3).sWidth = 650 : arrSizePanel(3, 3).sHeight = 30 'border line 2

        '### BUTTON SIZE ###
        arrSizeButton(1, 1).sFont = 8 : arrSizeButton(1, 1).sWidth = 70 : arrSizeButton(1, 1).sHeight = 22 'a/a/a
        ' The first button row uses 70, 80, 90 widths with the common 22, 24, 26 heights. The
        ' numeric up-down row at the end of this routine holds the same three sizes.
        arrSizeButton(1, 2).sFont = 10 : arrSizeButton(1, 2).sWidth = 80 : arrSizeButton(1, 2).sHeight = 24 'a/a/a
        arrSizeButton(1, 3).sFont = 12 : arrSizeButton(1, 3).sWidth = 90 : arrSizeButton(1, 3).sHeight = 26 'a/a/a

        ' This row differs from the row above only at level 1, where it uses font 7 and width 65
        ' instead of 8 and 70. Levels 2 and 3 are the same.
        arrSizeButton(2, 1).sFont = 7 : arrSizeButton(2, 1).sWidth = 65 : arrSizeButton(2, 1).sHeight = 22 'open/close/clean
        arrSizeButton(2, 2).sFont = 10 : arrSizeButton(2, 2).sWidth = 80 : arrSizeButton(2, 2).sHeight = 24 'open/close/clean
        arrSizeButton(2, 3).sFont = 12 : arrSizeButton(2, 3).sWidth = 90 : arrSizeButton(2, 3).sHeight = 26 'open/close/clean

        ' A square button, with width equal to height at every level (22, 24, 26). Its level 1
        ' font is 5 rather than 8, which breaks the usual 8, 10, 12 pattern.
        arrSizeButton(3, 1).sFont = 5 : arrSizeButton(3, 1).sWidth = 22 : arrSizeButton(3, 1).sHeight = 22 '1/2pxl buttom
        arrSizeButton(3, 2).sFont = 10 : arrSizeButton(3, 2).sWidth = 24 : arrSizeButton(3, 2).sHeight = 24 '1/2pxl buttom
        arrSizeButton(3, 3).sFont = 12 : arrSizeButton(3, 3).sWidth = 26 : arrSizeButton(3, 3).sHeight = 26 '1/2pxl buttom

        ' The wider button has the same dimensions as the ok/cancel picture box and the big combo
        ' box: 100, 120, 140 wide by 22, 24, 26 high.
        arrSizeButton(4, 1).sFont = 8 : arrSizeButton(4, 1).sWidth = 100 : arrSizeButton(4, 1).sHeight = 22 'wider button
        arrSizeButton(4, 2).sFont = 10 : arrSizeButton(4, 2).sWidth = 120 : arrSizeButton(4, 2).sHeight = 24 'wider button
        arrSizeButton(4, 3).sFont = 12 : arrSizeButton(4, 3).sWidth = 140 : arrSizeButton(4, 3).sHeight = 26 'wider button

        '### TEXTBOX SIZE ###
        arrSizeTextBox(1, 1).sFont = 8 : arrSizeTextBox(1, 1).sWidth = 220 : arrSizeTextBox(1, 1).sHeight = 22 'big
        ' The big text box matches the horizontal scroll bar entry exactly (220, 240, 260 by 22,
        ' 24, 26).
        arrSizeTextBox(1, 2).sFont = 10 : arrSizeTextBox(1, 2).sWidth = 240 : arrSizeTextBox(1, 2).sHeight = 24 'big
        arrSizeTextBox(1, 3).sFont = 12 : arrSizeTextBox(1, 3).sWidth = 260 : arrSizeTextBox(1, 3).sHeight = 26 'big

        ' The slide data text box is 20 wider than big at each level, and its sizes match the
        ' "wider 2" combo box row.
        arrSizeTextBox(2, 1).sFont = 8 : arrSizeTextBox(2, 1).sWidth = 240 : arrSizeTextBox(2, 1).sHeight = 22 'slide data
        arrSizeTextBox(2, 2).sFont = 10 : arrSizeTextBox(2, 2).sWidth = 260 : arrSizeTextBox(2, 2).sHeight = 24 'slide data
        arrSizeTextBox(2, 3).sFont = 12 : arrSizeTextBox(2, 3).sWidth = 280 : arrSizeTextBox(2, 3).sHeight = 26 'slide data

        ' The small text box steps by 20 per level (70, 90, 110), which is a larger relative
        ' growth than the other text box rows.
        arrSizeTextBox(3, 1).sFont = 8 : arrSizeTextBox(3, 1).sWidth = 70 : arrSizeTextBox(3, 1).sHeight = 22 'small
        arrSizeTextBox(3, 2).sFont = 10 : arrSizeTextBox(3, 2).sWidth = 90 : arrSizeTextBox(3, 2).sHeight = 24 'small
        arrSizeTextBox(3, 3).sFont = 12 : arrSizeTextBox(3, 3).sWidth = 110 : arrSizeTextBox(3, 3).sHeight = 26 'small

        ' The 485, 505, 525 widths here recur for the big_bold label, the info list view and the
        ' ghost chart, so these controls line up in width at each level.
        arrSizeTextBox(4, 1).sFont = 8 : arrSizeTextBox(4, 1).sWidth = 485 : arrSizeTextBox(4, 1).sHeight = 22 'ecg data
        arrSizeTextBox(4, 2).sFont = 10 : arrSizeTextBox(4, 2).sWidth = 505 : arrSizeTextBox(4, 2).sHeight = 24 'ecg data
        arrSizeTextBox(4, 3).sFont = 12 : arrSizeTextBox(4, 3).sWidth = 525 : arrSizeTextBox(4, 3).sHeight = 26 'ecg data

        '### RICHTEXTTEXTBOX SIZE ###
        arrSizeRichTextBox(1, 1).sFont = 8 : arrSizeRichTextBox(1, 1).sWidth = 485 : arrSizeRichTextBox(1, 1).sHeight = 145 'slide data
        ' The rich text box widths step by 15 (485, 500, 515), not 20. At levels 2 and 3 it is
        ' therefore 5 and 10 narrower than the ecg data text box, even though both start at 485.
        arrSizeRichTextBox(1, 2).sFont = 10 : arrSizeRichTextBox(1, 2).sWidth = 500 : arrSizeRichTextBox(1, 2).sHeight = 165 'slide data
        arrSizeRichTextBox(1, 3).sFont = 12 : arrSizeRichTextBox(1, 3).sWidth = 515 : arrSizeRichTextBox(1, 3).sHeight = 185 'slide data

        '### LABEL SIZE ###
        arrSizeLabel(1, 1).sFont = 8 : arrSizeLabel(1, 1).sWidth = 240 : arrSizeLabel(1, 1).sHeight = 22 'Groupbox
        ' The groupbox label keeps width 240 at levels 1 and 2, so only its height and font change
        ' between those levels.
        arrSizeLabel(1, 2).sFont = 10 : arrSizeLabel(1, 2).sWidth = 240 : arrSizeLabel(1, 2).sHeight = 24 'Groupbox
        arrSizeLabel(1, 3).sFont = 12 : arrSizeLabel(1, 3).sWidth = 260 : arrSizeLabel(1, 3).sHeight = 26 'Groupbox

        ' This "big" label is narrower than the "wider 1" label (50 against 100 at level 1),
        ' despite its name. Its width jumps by 30 and then 10.
        arrSizeLabel(2, 1).sFont = 8 : arrSizeLabel(2, 1).sWidth = 50 : arrSizeLabel(2, 1).sHeight = 22 'big
        arrSizeLabel(2, 2).sFont = 10 : arrSizeLabel(2, 2).sWidth = 80 : arrSizeLabel(2, 2).sHeight = 24 'big
        arrSizeLabel(2, 3).sFont = 12 : arrSizeLabel(2, 3).sWidth = 90 : arrSizeLabel(2, 3).sHeight = 26 'big

        ' Small labels use heights 20, 22, 24, two less than the common 22, 24, 26, and widths
        ' that grow by 5 per level.
        arrSizeLabel(3, 1).sFont = 8 : arrSizeLabel(3, 1).sWidth = 25 : arrSizeLabel(3, 1).sHeight = 20 'small
        arrSizeLabel(3, 2).sFont = 10 : arrSizeLabel(3, 2).sWidth = 30 : arrSizeLabel(3, 2).sHeight = 22 'small
        arrSizeLabel(3, 3).sFont = 12 : arrSizeLabel(3, 3).sWidth = 35 : arrSizeLabel(3, 3).sHeight = 24 'small

        ' The button label row shares the reduced 20, 22, 24 heights of the small label row above.
        arrSizeLabel(4, 1).sFont = 8 : arrSizeLabel(4, 1).sWidth = 50 : arrSizeLabel(4, 1).sHeight = 20 'Button
        arrSizeLabel(4, 2).sFont = 10 : arrSizeLabel(4, 2).sWidth = 60 : arrSizeLabel(4, 2).sHeight = 22 'Button
        arrSizeLabel(4, 3).sFont = 12 : arrSizeLabel(4, 3).sWidth = 70 : arrSizeLabel(4, 3).sHeight = 24 'Button

        ' "wider 1" and "wider 2" both grow by 20 per level and stay 40 apart in width at every
        ' level.
        arrSizeLabel(5, 1).sFont = 8 : arrSizeLabel(5, 1).sWidth = 100 : arrSizeLabel(5, 1).sHeight = 22 'wider 1
        arrSizeLabel(5, 2).sFont = 10 : arrSizeLabel(5, 2).sWidth = 120 : arrSizeLabel(5, 2).sHeight = 24 'wider 1
        arrSizeLabel(5, 3).sFont = 12 : arrSizeLabel(5, 3).sWidth = 140 : arrSizeLabel(5, 3).sHeight = 26 'wider 1

        arrSizeLabel(6, 1).sFont = 8 : arrSizeLabel(6, 1).sWidth = 140 : arrSizeLabel(6, 1).sHeight = 22 'wider 2
        arrSizeLabel(6, 2).sFont = 10 : arrSizeLabel(6, 2).sWidth = 160 : arrSizeLabel(6, 2).sHeight = 24 'wider 2
        arrSizeLabel(6, 3).sFont = 12 : arrSizeLabel(6, 3).sWidth = 180 : arrSizeLabel(6, 3).sHeight = 26 'wider 2

        ' big_bold shares the 485, 505, 525 width series noted at the ecg data text box.
        arrSizeLabel(7, 1).sFont = 8 : arrSizeLabel(7, 1).sWidth = 485 : arrSizeLabel(7, 1).sHeight = 22 'big_bold
        arrSizeLabel(7, 2).sFont = 10 : arrSizeLabel(7, 2).sWidth = 505 : arrSizeLabel(7, 2).sHeight = 24 'big_bold
        arrSizeLabel(7, 3).sFont = 12 : arrSizeLabel(7, 3).sWidth = 525 : arrSizeLabel(7, 3).sHeight = 26 'big_bold

        ' bulk 1 is square at every level, with the same sizes as the square button and the free
        ' check box.
        arrSizeLabel(8, 1).sFont = 8 : arrSizeLabel(8, 1).sWidth = 22 : arrSizeLabel(8, 1).sHeight = 22 'bulk 1
        arrSizeLabel(8, 2).sFont = 10 : arrSizeLabel(8, 2).sWidth = 24 : arrSizeLabel(8, 2).sHeight = 24 'bulk 1
        arrSizeLabel(8, 3).sFont = 12 : arrSizeLabel(8, 3).sWidth = 26 : arrSizeLabel(8, 3).sHeight = 26 'bulk 1

        ' bulk 2 is a tall, narrow strip whose width grows by 2 and height by 15 per level (15 x
        ' 185 up to 19 x 215).
        arrSizeLabel(9, 1).sFont = 8 : arrSizeLabel(9, 1).sWidth = 15 : arrSizeLabel(9, 1).sHeight = 185 'bulk 2
        arrSizeLabel(9, 2).sFont = 10 : arrSizeLabel(9, 2).sWidth = 17 : arrSizeLabel(9, 2).sHeight = 200 'bulk 2
        arrSizeLabel(9, 3).sFont = 12 : arrSizeLabel(9, 3).sWidth = 19 : arrSizeLabel(9, 3).sHeight = 215 'bulk 2

        ' The normal label grows by 10 in width per level.
        arrSizeLabel(10, 1).sFont = 8 : arrSizeLabel(10, 1).sWidth = 65 : arrSizeLabel(10, 1).sHeight = 22 'normal
        arrSizeLabel(10, 2).sFont = 10 : arrSizeLabel(10, 2).sWidth = 75 : arrSizeLabel(10, 2).sHeight = 24 'normal
        arrSizeLabel(10, 3).sFont = 12 : arrSizeLabel(10, 3).sWidth = 85 : arrSizeLabel(10, 3).sHeight = 26 'normal

        ' This second small label row widens by only 2 per level (40, 42, 44), unlike the first
        ' small row.
        arrSizeLabel(11, 1).sFont = 8 : arrSizeLabel(11, 1).sWidth = 40 : arrSizeLabel(11, 1).sHeight = 22 'small
        arrSizeLabel(11, 2).sFont = 10 : arrSizeLabel(11, 2).sWidth = 42 : arrSizeLabel(11, 2).sHeight = 24 'small
        arrSizeLabel(11, 3).sFont = 12 : arrSizeLabel(11, 3).sWidth = 44 : arrSizeLabel(11, 3).sHeight = 26 'small

        ' The long label grows by 20 per level from 200.
        arrSizeLabel(12, 1).sFont = 8 : arrSizeLabel(12, 1).sWidth = 200 : arrSizeLabel(12, 1).sHeight = 22 'long
        arrSizeLabel(12, 2).sFont = 10 : arrSizeLabel(12, 2).sWidth = 220 : arrSizeLabel(12, 2).sHeight = 24 'long
        arrSizeLabel(12, 3).sFont = 12 : arrSizeLabel(12, 3).sWidth = 240 : arrSizeLabel(12, 3).sHeight = 26 'long

        ' Rows 13 and 14 use fonts 7, 9, 11, one point below the usual 8, 10, 12 at each level.
        arrSizeLabel(13, 1).sFont = 7 : arrSizeLabel(13, 1).sWidth = 450 : arrSizeLabel(13, 1).sHeight = 22 'big
        arrSizeLabel(13, 2).sFont = 9 : arrSizeLabel(13, 2).sWidth = 470 : arrSizeLabel(13, 2).sHeight = 24 'big
        arrSizeLabel(13, 3).sFont = 11 : arrSizeLabel(13, 3).sWidth = 490 : arrSizeLabel(13, 3).sHeight = 26 'big

        ' This row is a multi-line block: heights 125, 150, 175 rise by 25 per level while widths
        ' rise by 20.
        arrSizeLabel(14, 1).sFont = 7 : arrSizeLabel(14, 1).sWidth = 250 : arrSizeLabel(14, 1).sHeight = 125 'Small big
        arrSizeLabel(14, 2).sFont = 9 : arrSizeLabel(14, 2).sWidth = 270 : arrSizeLabel(14, 2).sHeight = 150 'Small big
        arrSizeLabel(14, 3).sFont = 11 : arrSizeLabel(14, 3).sWidth = 290 : arrSizeLabel(14, 3).sHeight = 175 'Small big

        ' The large label is exactly twice the common single-line height at each level (44, 48, 52
        ' against 22, 24, 26).
        arrSizeLabel(15, 1).sFont = 8 : arrSizeLabel(15, 1).sWidth = 70 : arrSizeLabel(15, 1).sHeight = 44 'large
        arrSizeLabel(15, 2).sFont = 10 : arrSizeLabel(15, 2).sWidth = 80 : arrSizeLabel(15, 2).sHeight = 48 'large
        arrSizeLabel(15, 3).sFont = 12 : arrSizeLabel(15, 3).sWidth = 90 : arrSizeLabel(15, 3).sHeight = 52 'large

        '### COMBOX SIZE ###
        arrSizeComboBox(1, 1).sFont = 8 : arrSizeComboBox(1, 1).sWidth = 100 : arrSizeComboBox(1, 1).sHeight = 22 ' big
        ' The big combo box has the same sizes as the wider button and the ok/cancel picture box.
        arrSizeComboBox(1, 2).sFont = 10 : arrSizeComboBox(1, 2).sWidth = 120 : arrSizeComboBox(1, 2).sHeight = 24 ' big
        arrSizeComboBox(1, 3).sFont = 12 : arrSizeComboBox(1, 3).sWidth = 140 : arrSizeComboBox(1, 3).sHeight = 26 ' big

        ' The small combo box is half the width of big at every level (50, 60, 70).
        arrSizeComboBox(2, 1).sFont = 8 : arrSizeComboBox(2, 1).sWidth = 50 : arrSizeComboBox(2, 1).sHeight = 22 ' small
        arrSizeComboBox(2, 2).sFont = 10 : arrSizeComboBox(2, 2).sWidth = 60 : arrSizeComboBox(2, 2).sHeight = 24 ' small
        arrSizeComboBox(2, 3).sFont = 12 : arrSizeComboBox(2, 3).sWidth = 70 : arrSizeComboBox(2, 3).sHeight = 26 ' small

        ' The normal combo box widths step by 15 (85, 100, 115), placing it between small and big.
        arrSizeComboBox(3, 1).sFont = 8 : arrSizeComboBox(3, 1).sWidth = 85 : arrSizeComboBox(3, 1).sHeight = 22 'normal
        arrSizeComboBox(3, 2).sFont = 10 : arrSizeComboBox(3, 2).sWidth = 100 : arrSizeComboBox(3, 2).sHeight = 24 'normal
        arrSizeComboBox(3, 3).sFont = 12 : arrSizeComboBox(3, 3).sWidth = 115 : arrSizeComboBox(3, 3).sHeight = 26 'normal

        ' Both wider combo box rows step by 20 per level. "wider 2" stays 50 wider than "wider 1"
        ' and matches the slide data text box.
        arrSizeComboBox(4, 1).sFont = 8 : arrSizeComboBox(4, 1).sWidth = 190 : arrSizeComboBox(4, 1).sHeight = 22 'wider 1
        arrSizeComboBox(4, 2).sFont = 10 : arrSizeComboBox(4, 2).sWidth = 210 : arrSizeComboBox(4, 2).sHeight = 24 'wider 1
        arrSizeComboBox(4, 3).sFont = 12 : arrSizeComboBox(4, 3).sWidth = 230 : arrSizeComboBox(4, 3).sHeight = 26 'wider 1

        arrSizeComboBox(5, 1).sFont = 8 : arrSizeComboBox(5, 1).sWidth = 240 : arrSizeComboBox(5, 1).sHeight = 22 'wider 2
        arrSizeComboBox(5, 2).sFont = 10 : arrSizeComboBox(5, 2).sWidth = 260 : arrSizeComboBox(5, 2).sHeight = 24 'wider 2
        arrSizeComboBox(5, 3).sFont = 12 : arrSizeComboBox(5, 3).sWidth = 280 : arrSizeComboBox(5, 3).sHeight = 26 'wider 2

        '### NUMERICUPDOWN SIZE ###
        arrSizeNumericUpDown(1, 1).sFont = 8 : arrSizeNumericUpDown(1, 1).sWidth = 70 : arrSizeNumericUpDown(1, 1).sHeight = 22 'normal
        ' Numeric up-down sizes are the same as the first button row at every level.
        arrSizeNumericUpDown(1, 2).sFont = 10 : arrSizeNumericUpDown(1, 2).sWidth = 80 : arrSizeNumericUpDown(1, 2).sHeight = 24 'normal
        arrSizeNumericUpDown(1, 3).sFont = 12 : arrSizeNumericUpDown(1, 3).sWidth = 90 : arrSizeNumericUpDown(1, 3).sHeight = 26 'normal

        '### CHECBOX SIZE ###
        arrSizeCheckBox(1, 1).sFont = 8 : arrSizeCheckBox(1, 1).sWidth = 22 : arrSizeCheckBox(1, 1).sHeight = 22 'free
        ' The free check box is square, sized like bulk 1 and the square button.
        arrSizeCheckBox(1, 2).sFont = 10 : arrSizeCheckBox(1, 2).sWidth = 24 : arrSizeCheckBox(1, 2).sHeight = 24 'free
        arrSizeCheckBox(1, 3).sFont = 12 : arrSizeCheckBox(1, 3).sWidth = 26 : arrSizeCheckBox(1, 3).sHeight = 26 'free

        ' The normal check box uses fonts 6, 8, 10, two points below the usual series. Its width
        ' jumps by 29 and then by only 6 (43, 72, 78).
        arrSizeCheckBox(2, 1).sFont = 6 : arrSizeCheckBox(2, 1).sWidth = 43 : arrSizeCheckBox(2, 1).sHeight = 22 'normal
        arrSizeCheckBox(2, 2).sFont = 8 : arrSizeCheckBox(2, 2).sWidth = 72 : arrSizeCheckBox(2, 2).sHeight = 24 'normal
        arrSizeCheckBox(2, 3).sFont = 10 : arrSizeCheckBox(2, 3).sWidth = 78 : arrSizeCheckBox(2, 3).sHeight = 26 'normal

        '### RADIO BUTTON SIZE ###
        arrSizeRadioButton(1, 1).sFont = 8 : arrSizeRadioButton(1, 1).sWidth = 250 : arrSizeRadioButton(1, 1).sHeight = 22 'normal
        ' Radio buttons use their own height steps of 3 (22, 25, 28) instead of the common 22, 24,
        ' 26.
        arrSizeRadioButton(1, 2).sFont = 10 : arrSizeRadioButton(1, 2).sWidth = 270 : arrSizeRadioButton(1, 2).sHeight = 25 'normal
        arrSizeRadioButton(1, 3).sFont = 12 : arrSizeRadioButton(1, 3).sWidth = 290 : arrSizeRadioButton(1, 3).sHeight = 28 'normal

        '### SCROLL BAR SIZE ###
        arrSizeScrollBarHorizontal(1, 1).sFont = 8 : arrSizeScrollBarHorizontal(1, 1).sWidth = 220 : arrSizeScrollBarHorizontal(1, 1).sHeight = 22 'horizontal normal
        ' The horizontal scroll bar has the same sizes as the big text box at every level.
        arrSizeScrollBarHorizontal(1, 2).sFont = 10 : arrSizeScrollBarHorizontal(1, 2).sWidth = 240 : arrSizeScrollBarHorizontal(1, 2).sHeight = 24 'horizontal normal
        arrSizeScrollBarHorizontal(1, 3).sFont = 12 : arrSizeScrollBarHorizontal(1, 3).sWidth = 260 : arrSizeScrollBarHorizontal(1, 3).sHeight = 26 'horizontal normal

        '### DATAGRID SIZE ###
        arrSizeListView(1, 1).sFont = 8 : arrSizeListView(1, 1).sWidth = 600 : arrSizeListView(1, 1).sHeight = 240 '>480*200
        ' The first list view row is shorter at level 2 (220) than at levels 1 and 3 (240), so its
        ' height does not rise with the level.
        arrSizeListView(1, 2).sFont = 10 : arrSizeListView(1, 2).sWidth = 650 : arrSizeListView(1, 2).sHeight = 220 '>480*200
        arrSizeListView(1, 3).sFont = 12 : arrSizeListView(1, 3).sWidth = 700 : arrSizeListView(1, 3).sHeight = 240 '>480*200

        ' The info list view has the same heights as the rich text box (145, 165, 185) but the
        ' 485, 505, 525 width series.
        arrSizeListView(2, 1).sFont = 8 : arrSizeListView(2, 1).sWidth = 485 : arrSizeListView(2, 1).sHeight = 145 '>info
        arrSizeListView(2, 2).sFont = 10 : arrSizeListView(2, 2).sWidth = 505 : arrSizeListView(2, 2).sHeight = 165 '>info
        arrSizeListView(2, 3).sFont = 12 : arrSizeListView(2, 3).sWidth = 525 : arrSizeListView(2, 3).sHeight = 185 '>info

        '### CHART SIZE ###
        arrSizeChart(1, 1).sFont = 8 : arrSizeChart(1, 1).sWidth = 360 : arrSizeChart(1, 1).sHeight = 235 '>advantage chart
        ' Chart 1 is wider at level 1 (360) than at level 2 (250), so its width falls before
        ' rising again to 300 at level 3.
        arrSizeChart(1, 2).sFont = 10 : arrSizeChart(1, 2).sWidth = 250 : arrSizeChart(1, 2).sHeight = 220 '>advantage chart
        arrSizeChart(1, 3).sFont = 12 : arrSizeChart(1, 3).sWidth = 300 : arrSizeChart(1, 3).sHeight = 240 '>advantage chart

        ' Chart 2 widens by 105 and then by 20, while its height dips from 235 to 220 before
        ' reaching 240.
        arrSizeChart(2, 1).sFont = 8 : arrSizeChart(2, 1).sWidth = 345 : arrSizeChart(2, 1).sHeight = 235 '>advantage chart
        arrSizeChart(2, 2).sFont = 10 : arrSizeChart(2, 2).sWidth = 450 : arrSizeChart(2, 2).sHeight = 220 '>advantage chart
        arrSizeChart(2, 3).sFont = 12 : arrSizeChart(2, 3).sWidth = 470 : arrSizeChart(2, 3).sHeight = 240 '>advantage chart

        ' Chart 3 is the only chart whose width and height both rise by 20 at each level (240 x
        ' 180 to 280 x 220).
        arrSizeChart(3, 1).sFont = 8 : arrSizeChart(3, 1).sWidth = 240 : arrSizeChart(3, 1).sHeight = 180 '>advantage chart
        arrSizeChart(3, 2).sFont = 10 : arrSizeChart(3, 2).sWidth = 260 : arrSizeChart(3, 2).sHeight = 200 '>advantage chart
        arrSizeChart(3, 3).sFont = 12 : arrSizeChart(3, 3).sWidth = 280 : arrSizeChart(3, 3).sHeight = 220 '>advantage chart

        ' Charts 4 and 5 each have a wide level 1 size (855 and 1020 wide, both 260 high). At
        ' levels 2 and 3 they drop to the same 250 x 220 and 300 x 240 as chart 1.
        arrSizeChart(4, 1).sFont = 8 : arrSizeChart(4, 1).sWidth = 855 : arrSizeChart(4, 1).sHeight = 260 '>advantage chart
        arrSizeChart(4, 2).sFont = 10 : arrSizeChart(4, 2).sWidth = 250 : arrSizeChart(4, 2).sHeight = 220 '>advantage chart
        arrSizeChart(4, 3).sFont = 12 : arrSizeChart(4, 3).sWidth = 300 : arrSizeChart(4, 3).sHeight = 240 '>advantage chart

        ' Chart 5 is 165 wider than chart 4 at level 1 and identical to it at the other two
        ' levels.
        arrSizeChart(5, 1).sFont = 8 : arrSizeChart(5, 1).sWidth = 1020 : arrSizeChart(5, 1).sHeight = 260 '>advantage chart
        arrSizeChart(5, 2).sFont = 10 : arrSizeChart(5, 2).sWidth = 250 : arrSizeChart(5, 2).sHeight = 220 '>advantage chart
        arrSizeChart(5, 3).sFont = 12 : arrSizeChart(5, 3).sWidth = 300 : arrSizeChart(5, 3).sHeight = 240 '>advantage chart

        ' The ghost chart widens by 20 and grows taller by 10 per level. It is the last table
        ' entry written, and the routine ends here with no checking or follow-up step.
        arrSizeChart(6, 1).sFont = 8 : arrSizeChart(6, 1).sWidth = 485 : arrSizeChart(6, 1).sHeight = 145 '>ghost chart
        arrSizeChart(6, 2).sFont = 10 : arrSizeChart(6, 2).sWidth = 505 : arrSizeChart(6, 2).sHeight = 155 '>ghost chart
        arrSizeChart(6, 3).sFont = 12 : arrSizeChart(6, 3).sWidth = 525 : arrSizeChart(6, 3).sHeight = 165 '>ghost chart

    End Sub

End Module
