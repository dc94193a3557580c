Partial Public Class FrmTamil
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every tile handler in this form has the same body: it passes the clicked control itself as
    ''' sender, plus the fixed value 1, to Fills. Fills tells the tiles apart only by sender, so a
    ''' new tile needs a handler of this same shape. If a tile's Handles clause is left off,
    ''' clicking that tile does nothing.
    ''' </summary>
    Private Sub TextBox334_Click(sender As System.Object, e As System.EventArgs) Handles TextBox334.Click
        Fills(sender, 1)
    End Sub

    ''' <summary>
    ''' The Handles clause requires TextBox335 to be a WithEvents field of FrmTamil. Visual Basic
    ''' attaches this handler whenever that field is assigned, so a control put into the field later
    ''' gets the handler and the one it replaced loses it. A control that never passes through the
    ''' field gets no handler.
    ''' </summary>
    Private Sub TextBox335_Click(sender As System.Object, e As System.EventArgs) Handles TextBox335.Click
        ' Event handlers run on the form's UI thread, so the Click event does not finish until
        ' Fills returns. An exception thrown inside Fills comes out of this handler unhandled,
        ' because nothing here catches it.
        Fills(sender, 1)
    End Sub

    Private Sub TextBox336_Click(sender As System.Object, e As System.EventArgs) Handles TextBox336.Click
        ' Because this Handles clause names only TextBox336, the sender passed on here is always
        ' that box when the click comes from the box itself. Fills receives it typed as Object,
        ' exactly as the event delivered it.
        Fills(sender, 1)
    End Sub

    Private Sub TextBox337_Click(sender As System.Object, e As System.EventArgs) Handles TextBox337.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox338_Click(sender As System.Object, e As System.EventArgs) Handles TextBox338.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox339_Click(sender As System.Object, e As System.EventArgs) Handles TextBox339.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox340_Click(sender As System.Object, e As System.EventArgs) Handles TextBox340.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox341_Click(sender As System.Object, e As System.EventArgs) Handles TextBox341.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox342_Click(sender As System.Object, e As System.EventArgs) Handles TextBox342.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox343_Click(sender As System.Object, e As System.EventArgs) Handles TextBox343.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox344_Click(sender As System.Object, e As System.EventArgs) Handles TextBox344.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox345_Click(sender As System.Object, e As System.EventArgs) Handles TextBox345.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox346_Click(sender As System.Object, e As System.EventArgs) Handles TextBox346.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox347_Click(sender As System.Object, e As System.EventArgs) Handles TextBox347.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox348_Click(sender As System.Object, e As System.EventArgs) Handles TextBox348.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox349_Click(sender As System.Object, e As System.EventArgs) Handles TextBox349.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox350_Click(sender As System.Object, e As System.EventArgs) Handles TextBox350.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox351_Click(sender As System.Object, e As System.EventArgs) Handles TextBox351.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox352_Click(sender As System.Object, e As System.EventArgs) Handles TextBox352.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox353_Click(sender As System.Object, e As System.EventArgs) Handles TextBox353.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox354_Click(sender As System.Object, e As System.EventArgs) Handles TextBox354.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox355_Click(sender As System.Object, e As System.EventArgs) Handles TextBox355.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox356_Click(sender As System.Object, e As System.EventArgs) Handles TextBox356.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox357_Click(sender As System.Object, e As System.EventArgs) Handles TextBox357.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox358_Click(sender As System.Object, e As System.EventArgs) Handles TextBox358.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox359_Click(sender As System.Object, e As System.EventArgs) Handles TextBox359.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox360_Click(sender As System.Object, e As System.EventArgs) Handles TextBox360.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox361_Click(sender As System.Object, e As System.EventArgs) Handles TextBox361.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox362_Click(sender As System.Object, e As System.EventArgs) Handles TextBox362.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox363_Click(sender As System.Object, e As System.EventArgs) Handles TextBox363.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox364_Click(sender As System.Object, e As System.EventArgs) Handles TextBox364.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox365_Click(sender As System.Object, e As System.EventArgs) Handles TextBox365.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox366_Click(sender As System.Object, e As System.EventArgs) Handles TextBox366.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox367_Click(sender As System.Object, e As System.EventArgs) Handles TextBox367.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox368_Click(sender As System.Object, e As System.EventArgs) Handles TextBox368.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox369_Click(sender As System.Object, e As System.EventArgs) Handles TextBox369.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox370_Click(sender As System.Object, e As System.EventArgs) Handles TextBox370.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox371_Click(sender As System.Object, e As System.EventArgs) Handles TextBox371.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox372_Click(sender As System.Object, e As System.EventArgs) Handles TextBox372.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox373_Click(sender As System.Object, e As System.EventArgs) Handles TextBox373.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox374_Click(sender As System.Object, e As System.EventArgs) Handles TextBox374.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox375_Click(sender As System.Object, e As System.EventArgs) Handles TextBox375.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox376_Click(sender As System.Object, e As System.EventArgs) Handles TextBox376.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox377_Click(sender As System.Object, e As System.EventArgs) Handles TextBox377.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox378_Click(sender As System.Object, e As System.EventArgs) Handles TextBox378.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox379_Click(sender As System.Object, e As System.EventArgs) Handles TextBox379.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox380_Click(sender As System.Object, e As System.EventArgs) Handles TextBox380.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox381_Click(sender As System.Object, e As System.EventArgs) Handles TextBox381.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox382_Click(sender As System.Object, e As System.EventArgs) Handles TextBox382.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox383_Click(sender As System.Object, e As System.EventArgs) Handles TextBox383.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox384_Click(sender As System.Object, e As System.EventArgs) Handles TextBox384.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox385_Click(sender As System.Object, e As System.EventArgs) Handles TextBox385.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox386_Click(sender As System.Object, e As System.EventArgs) Handles TextBox386.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox387_Click(sender As System.Object, e As System.EventArgs) Handles TextBox387.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox388_Click(sender As System.Object, e As System.EventArgs) Handles TextBox388.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox389_Click(sender As System.Object, e As System.EventArgs) Handles TextBox389.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox390_Click(sender As System.Object, e As System.EventArgs) Handles TextBox390.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox391_Click(sender As System.Object, e As System.EventArgs) Handles TextBox391.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox392_Click(sender As System.Object, e As System.EventArgs) Handles TextBox392.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox393_Click(sender As System.Object, e As System.EventArgs) Handles TextBox393.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox394_Click(sender As System.Object, e As System.EventArgs) Handles TextBox394.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox395_Click(sender As System.Object, e As System.EventArgs) Handles TextBox395.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox396_Click(sender As System.Object, e As System.EventArgs) Handles TextBox396.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox397_Click(sender As System.Object, e As System.EventArgs) Handles TextBox397.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox398_Click(sender As System.Object, e As System.EventArgs) Handles TextBox398.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox399_Click(sender As System.Object, e As System.EventArgs) Handles TextBox399.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox400_Click(sender As System.Object, e As System.EventArgs) Handles TextBox400.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox401_Click(sender As System.Object, e As System.EventArgs) Handles TextBox401.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox402_Click(sender As System.Object, e As System.EventArgs) Handles TextBox402.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox403_Click(sender As System.Object, e As System.EventArgs) Handles TextBox403.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox404_Click(sender As System.Object, e As System.EventArgs) Handles TextBox404.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox405_Click(sender As System.Object, e As System.EventArgs) Handles TextBox405.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox406_Click(sender As System.Object, e As System.EventArgs) Handles TextBox406.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox407_Click(sender As System.Object, e As System.EventArgs) Handles TextBox407.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox408_Click(sender As System.Object, e As System.EventArgs) Handles TextBox408.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox409_Click(sender As System.Object, e As System.EventArgs) Handles TextBox409.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox410_Click(sender As System.Object, e As System.EventArgs) Handles TextBox410.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox411_Click(sender As System.Object, e As System.EventArgs) Handles TextBox411.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox412_Click(sender As System.Object, e As System.EventArgs) Handles TextBox412.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox413_Click(sender As System.Object, e As System.EventArgs) Handles TextBox413.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox414_Click(sender As System.Object, e As System.EventArgs) Handles TextBox414.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox415_Click(sender As System.Object, e As System.EventArgs) Handles TextBox415.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox416_Click(sender As System.Object, e As System.EventArgs) Handles TextBox416.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox417_Click(sender As System.Object, e As System.EventArgs) Handles TextBox417.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox418_Click(sender As System.Object, e As System.EventArgs) Handles TextBox418.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox419_Click(sender As System.Object, e As System.EventArgs) Handles TextBox419.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox420_Click(sender As System.Object, e As System.EventArgs) Handles TextBox420.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox421_Click(sender As System.Object, e As System.EventArgs) Handles TextBox421.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox422_Click(sender As System.Object, e As System.EventArgs) Handles TextBox422.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox423_Click(sender As System.Object, e As System.EventArgs) Handles TextBox423.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox424_Click(sender As System.Object, e As System.EventArgs) Handles TextBox424.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox425_Click(sender As System.Object, e As System.EventArgs) Handles TextBox425.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox426_Click(sender As System.Object, e As System.EventArgs) Handles TextBox426.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox427_Click(sender As System.Object, e As System.EventArgs) Handles TextBox427.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox428_Click(sender As System.Object, e As System.EventArgs) Handles TextBox428.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox429_Click(sender As System.Object, e As System.EventArgs) Handles TextBox429.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox430_Click(sender As System.Object, e As System.EventArgs) Handles TextBox430.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox431_Click(sender As System.Object, e As System.EventArgs) Handles TextBox431.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox432_Click(sender As System.Object, e As System.EventArgs) Handles TextBox432.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox433_Click(sender As System.Object, e As System.EventArgs) Handles TextBox433.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox434_Click(sender As System.Object, e As System.EventArgs) Handles TextBox434.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox435_Click(sender As System.Object, e As System.EventArgs) Handles TextBox435.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox436_Click(sender As System.Object, e As System.EventArgs) Handles TextBox436.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox437_Click(sender As System.Object, e As System.EventArgs) Handles TextBox437.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox438_Click(sender As System.Object, e As System.EventArgs) Handles TextBox438.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox439_Click(sender As System.Object, e As System.EventArgs) Handles TextBox439.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox440_Click(sender As System.Object, e As System.EventArgs) Handles TextBox440.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox441_Click(sender As System.Object, e As System.EventArgs) Handles TextBox441.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox442_Click(sender As System.Object, e As System.EventArgs) Handles TextBox442.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox443_Click(sender As System.Object, e As System.EventArgs) Handles TextBox443.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox444_Click(sender As System.Object, e As System.EventArgs) Handles TextBox444.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox445_Click(sender As System.Object, e As System.EventArgs) Handles TextBox445.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox446_Click(sender As System.Object, e As System.EventArgs) Handles TextBox446.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox447_Click(sender As System.Object, e As System.EventArgs) Handles TextBox447.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox448_Click(sender As System.Object, e As System.EventArgs) Handles TextBox448.Click
        Fills(sender, 1)
    End Sub

    ''' <summary>
    ''' TextBox449 is the one tile with a second handler, TextBox449_TextChanged at the end of this
    ''' class. Fills can therefore be reached from this box without a click. Both handlers pass the
    ''' same two arguments, so nothing in those arguments tells Fills which event led to the call.
    ''' </summary>
    Private Sub TextBox449_Click(sender As System.Object, e As System.EventArgs) Handles TextBox449.Click
        ' A click does not by itself change the box's text, so a plain click reaches Fills only
        ' through this line. If Fills or any other code then assigns a different Text to
        ' TextBox449, TextChanged runs Fills again before this call has returned.
        Fills(sender, 1)
    End Sub

    Private Sub TextBox450_Click(sender As System.Object, e As System.EventArgs) Handles TextBox450.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox451_Click(sender As System.Object, e As System.EventArgs) Handles TextBox451.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox452_Click(sender As System.Object, e As System.EventArgs) Handles TextBox452.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox453_Click(sender As System.Object, e As System.EventArgs) Handles TextBox453.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox454_Click(sender As System.Object, e As System.EventArgs) Handles TextBox454.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox455_Click(sender As System.Object, e As System.EventArgs) Handles TextBox455.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox456_Click(sender As System.Object, e As System.EventArgs) Handles TextBox456.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox457_Click(sender As System.Object, e As System.EventArgs) Handles TextBox457.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox458_Click(sender As System.Object, e As System.EventArgs) Handles TextBox458.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox459_Click(sender As System.Object, e As System.EventArgs) Handles TextBox459.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox460_Click(sender As System.Object, e As System.EventArgs) Handles TextBox460.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox461_Click(sender As System.Object, e As System.EventArgs) Handles TextBox461.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox462_Click(sender As System.Object, e As System.EventArgs) Handles TextBox462.Click
        Fills(sender, 1)
    End Sub

    ''' <summary>
    ''' This second run of tiles, TextBox210 to TextBox240, works the same way as TextBox334 to
    ''' TextBox462. The numbers are control names and say nothing about the order of the tiles on
    ''' screen or in the alphabet.
    ''' </summary>
    Private Sub TextBox210_Click(sender As System.Object, e As System.EventArgs) Handles TextBox210.Click
        ' This handler is bound only to TextBox210, so its sender is that box. Moving the box on
        ' screen or changing its Text leaves the binding as it is.
        Fills(sender, 1)
    End Sub

    Private Sub TextBox211_Click(sender As System.Object, e As System.EventArgs) Handles TextBox211.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox212_Click(sender As System.Object, e As System.EventArgs) Handles TextBox212.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox213_Click(sender As System.Object, e As System.EventArgs) Handles TextBox213.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox214_Click(sender As System.Object, e As System.EventArgs) Handles TextBox214.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox215_Click(sender As System.Object, e As System.EventArgs) Handles TextBox215.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox216_Click(sender As System.Object, e As System.EventArgs) Handles TextBox216.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox217_Click(sender As System.Object, e As System.EventArgs) Handles TextBox217.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox218_Click(sender As System.Object, e As System.EventArgs) Handles TextBox218.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox219_Click(sender As System.Object, e As System.EventArgs) Handles TextBox219.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox220_Click(sender As System.Object, e As System.EventArgs) Handles TextBox220.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox221_Click(sender As System.Object, e As System.EventArgs) Handles TextBox221.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox222_Click(sender As System.Object, e As System.EventArgs) Handles TextBox222.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox223_Click(sender As System.Object, e As System.EventArgs) Handles TextBox223.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox224_Click(sender As System.Object, e As System.EventArgs) Handles TextBox224.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox225_Click(sender As System.Object, e As System.EventArgs) Handles TextBox225.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox226_Click(sender As System.Object, e As System.EventArgs) Handles TextBox226.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox227_Click(sender As System.Object, e As System.EventArgs) Handles TextBox227.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox228_Click(sender As System.Object, e As System.EventArgs) Handles TextBox228.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox229_Click(sender As System.Object, e As System.EventArgs) Handles TextBox229.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox230_Click(sender As System.Object, e As System.EventArgs) Handles TextBox230.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox231_Click(sender As System.Object, e As System.EventArgs) Handles TextBox231.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox232_Click(sender As System.Object, e As System.EventArgs) Handles TextBox232.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox233_Click(sender As System.Object, e As System.EventArgs) Handles TextBox233.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox234_Click(sender As System.Object, e As System.EventArgs) Handles TextBox234.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox235_Click(sender As System.Object, e As System.EventArgs) Handles TextBox235.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox236_Click(sender As System.Object, e As System.EventArgs) Handles TextBox236.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox237_Click(sender As System.Object, e As System.EventArgs) Handles TextBox237.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox238_Click(sender As System.Object, e As System.EventArgs) Handles TextBox238.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox239_Click(sender As System.Object, e As System.EventArgs) Handles TextBox239.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox240_Click(sender As System.Object, e As System.EventArgs) Handles TextBox240.Click
        Fills(sender, 1)
    End Sub

    ''' <summary>
    ''' This handler and the ones up to TextBox249 have the same body as the tile handlers above,
    ''' passing sender and 1 to Fills.
    ''' </summary>
    Private Sub TextBox241_Click(sender As System.Object, e As System.EventArgs) Handles TextBox241.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox242_Click(sender As System.Object, e As System.EventArgs) Handles TextBox242.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox243_Click(sender As System.Object, e As System.EventArgs) Handles TextBox243.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox244_Click(sender As System.Object, e As System.EventArgs) Handles TextBox244.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox245_Click(sender As System.Object, e As System.EventArgs) Handles TextBox245.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox246_Click(sender As System.Object, e As System.EventArgs) Handles TextBox246.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox247_Click(sender As System.Object, e As System.EventArgs) Handles TextBox247.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox248_Click(sender As System.Object, e As System.EventArgs) Handles TextBox248.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox249_Click(sender As System.Object, e As System.EventArgs) Handles TextBox249.Click
        Fills(sender, 1)
    End Sub

    ''' <summary>
    ''' This confirms the name and ends the dialog. The result goes into conset.MsgReturn rather
    ''' than a property of this form, so the calling screen reads it there once this window has
    ''' closed.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' Trim drops only leading and trailing spaces. For example, "  Red " becomes "Red", and a
        ' box holding only spaces gives an empty string. An empty box also gives an empty string,
        ' which is stored as it is because there is no check for it here.
        conset.MsgReturn = Trim(TxtTamilColourName.Text)
        ' MsgReturn is assigned before Close is called. Close raises FormClosing and FormClosed
        ' before it returns, so any code reacting to the close already sees the new value. With
        ' the two lines the other way round, that code would see whatever MsgReturn held before.
        Close()
    End Sub

    ''' <summary>
    ''' TextChanged fires on every change to TextBox449's text, whether the change comes from a key
    ''' press or from code. So this call runs for those changes as well as for the Click handler of
    ''' the same box. Fills receives the same sender and the same value 1 in both cases.
    ''' </summary>
    Private Sub TextBox449_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox449.TextChanged
        ' Assigning Text the value it already holds does not raise TextChanged, so only a real
        ' change reaches this line. An assignment of a new value to TextBox449.Text made while
        ' Fills is running starts a nested call of Fills on the same stack. That nested call
        ' finishes before the outer one continues, and if it changes the text again, Fills is
        ' entered once more.
        Fills(sender, 1)
    End Sub
End Class
