Partial Public Class FrmTamil
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents on these boxes is what lets the Handles clauses below attach their Click events;
    ''' dropping it from a field makes the matching Handles clause a compile error.
    ''' </summary>
    Friend WithEvents TextBox16 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' These declarations run from TextBox16 down to TextBox1, but that order has no part in what a
    ''' click inserts. Each handler passes its sender on and Fills reads that sender's Text, so the
    ''' link from a box to a letter lives only in each box's Text.
    ''' </summary>
    Friend WithEvents TextBox15 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox14 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox13 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' TextBox1 is handled by TextBox1_Click below. The link comes from the Handles clause, not
    ''' from the matching Sub name, so a handler can be renamed freely, but renaming this field also
    ''' means editing the Handles clause that names it.
    ''' </summary>
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The one field every letter box writes into; its text is built up click by click through
    ''' Fills.
    ''' </summary>
    Friend WithEvents TxtTamilColourName As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Only this label is set here; the name field and the letter boxes are left as they are. The
    ''' name therefore starts from whatever Text the name field already holds, and Fills later
    ''' appends to it. Fills never touches the label, so the caption does not follow what is built
    ''' in the name field.
    ''' </summary>
    Private Sub FrmTamil_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The caption is assigned on every load, so it replaces whatever caption the designer
        ' gives this label.
        lblTamilColourName.Text = "தமிழ்"

    End Sub


    ''' <summary>
    ''' Appends the clicked box's whole Text to TxtTamilColourName, then returns focus and the caret
    ''' to that field so the next click or keystroke continues the name. Str is typed Object and its
    ''' Text is looked up late-bound at run time, so every caller must pass a control that has a
    ''' Text property; anything else fails here with a missing-member error rather than at compile
    ''' time.
    ''' </summary>
    Private Sub Fills(ByVal Str As Object, ByVal Pattern As Integer)

        ' The box's full Text is appended, so a box holding a vowel sign or a consonant with a dot
        ' adds more than one UTF-16 character in a single click. Clicking the same box twice
        ' appends it twice; a box with empty Text adds nothing but still moves focus below.
        TxtTamilColourName.Text = (TxtTamilColourName.Text & Str.Text)
        ' Clicking a letter box gives that box the focus and its own caret, so focus is moved back
        ' to the name field here. Without this, typed keys would go into the letter box instead of
        ' the name.
        TxtTamilColourName.Focus()
        ' Assigning Text puts the caret back at the start, so the caret is placed after the
        ' assignment and after Focus, or the next inserted text would land in front of the name.
        ' Len counts UTF-16 code units, which is the unit SelectionStart uses: with "கா" (க plus
        ' the sign ா) in the field, Len is 2 and the caret goes after both, never between a
        ' consonant and its sign.
        TxtTamilColourName.SelectionStart = Len(TxtTamilColourName.Text)

    End Sub

    ''' <summary>
    ''' Txt0 takes the same path as the numbered boxes: sender is Txt0 itself, so Fills appends
    ''' Txt0's Text. The second argument is the literal 1 here, as in each handler shown in this
    ''' form.
    ''' </summary>
    Private Sub Txt0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txt0.Click
        ' Traced: if the name field holds "க" and Txt0's Text were "ம", this call leaves "கம" in
        ' the field, gives the field focus and sets SelectionStart to 2, so a key typed next lands
        ' after "ம".
        Fills(sender, 1)
    End Sub
    ''' <summary>
    ''' Every letter handler passes sender straight through, so the character inserted is the Text
    ''' of whichever box raised Click. Moving a letter to another box needs no code change here,
    ''' only a change to that box's Text.
    ''' </summary>
    Private Sub Txt1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txt1.Click
        ' Clicks append in the order they happen, and nothing reorders signs. If one box held "க"
        ' and another the sign "ா", clicking them in that order gives "கா". The reverse order
        ' gives "ாக", with the sign standing alone at the start.
        Fills(sender, 1)
    End Sub
    ''' <summary>
    ''' Each box needs its own Handles entry to insert anything. A box added to the form without a
    ''' matching handler, or without being added to an existing Handles list, shows its letter but
    ''' does nothing when clicked.
    ''' </summary>
    Private Sub TextBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.Click
        ' Click here comes from the mouse. Moving into a box with Tab gives it focus without
        ' raising Click, so keyboard movement across the letter boxes inserts nothing. Only a
        ' mouse click on a box reaches Fills.
        Fills(sender, 1)
    End Sub
    ''' <summary>
    ''' Fills appends to the end of the name, not at the caret. If the user has moved the caret into
    ''' the middle of "அம" and then clicks a box holding "ப", the result is "அமப" with the caret at
    ''' 3, not "அபம".
    ''' </summary>
    Private Sub TextBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.Click
        Fills(sender, 1)
    End Sub
    ''' <summary>
    ''' Text selected in the name field is not replaced by the click. Fills rebuilds Text from the
    ''' whole old value plus the box's Text, and reassigning Text drops the selection before the
    ''' caret is moved to the end.
    ''' </summary>
    Private Sub TextBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox3.Click
        Fills(sender, 1)
    End Sub
    ''' <summary>
    ''' Fills reads Text from an Object, which compiles only while Option Strict is Off for this
    ''' code. With Strict On, that line fails to compile until Str is cast to a type that has Text,
    ''' such as Control. The handlers here need no change for that, since they pass sender as it is.
    ''' </summary>
    Private Sub TextBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox4.Click
        Fills(sender, 1)
    End Sub
    ''' <summary>
    ''' A letter box whose Enabled is False raises no Click, so disabling a box stops it inserting
    ''' without touching this handler. Setting Visible to False has the same effect, since the box
    ''' can then no longer be clicked.
    ''' </summary>
    Private Sub TextBox5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox5.Click
        Fills(sender, 1)
    End Sub
    ''' <summary>
    ''' The name field's MaxLength limits only what the user types, not Text set in code. Repeated
    ''' clicks can therefore grow the name past the length at which typing would stop.
    ''' </summary>
    Private Sub TextBox6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox6.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox7.Click
        Fills(sender, 1)
    End Sub

    ''' <summary>
    ''' If the name field has a TextChanged handler, it runs during the Text assignment inside
    ''' Fills. That is before Focus and SelectionStart are applied, so at that moment the caret is
    ''' not yet at the end of the new name.
    ''' </summary>
    Private Sub TextBox8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox8.Click
        Fills(sender, 1)
    End Sub

    ''' <summary>
    ''' A box inserts its Text as it is at the moment of the click, not a value captured at load.
    ''' Changing a box's Text, in the designer or in code, changes what its click appends from the
    ''' next click on.
    ''' </summary>
    Private Sub TextBox9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox9.Click
        Fills(sender, 1)
    End Sub

    ''' <summary>
    ''' A box holding "க்" adds two UTF-16 units in one click. After it is clicked into an empty
    ''' field, Len gives 2 and the caret goes to 2, past the dot. A Backspace typed next removes the
    ''' character before the caret and leaves "க".
    ''' </summary>
    Private Sub TextBox10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox10.Click
        Fills(sender, 1)
    End Sub

    ''' <summary>
    ''' Fills does no trimming, so a box whose Text has a leading or trailing space also adds that
    ''' space to the name.
    ''' </summary>
    Private Sub TextBox11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox11.Click
        Fills(sender, 1)
    End Sub

    ''' <summary>
    ''' Nothing separates successive letters. Clicks on boxes holding "ம" and then "ர" give "மர"
    ''' with no space or delimiter between them. A space in the name comes only from a box whose
    ''' Text contains one, or from typing.
    ''' </summary>
    Private Sub TextBox12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox12.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox13.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox14.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox15.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox16.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox17.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox18.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox19.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox31.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox32.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox33.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox34_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox34.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox35_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox35.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox36_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox36.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox37_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox37.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox38_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox38.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox39_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox39.Click
        Fills(sender, 1)
    End Sub

    ''' <summary>
    ''' TextBox30's handler sits after TextBox39's. Neither the order of these Subs nor the numbers
    ''' in their names affect behaviour, since each Sub is reached only through its own Handles
    ''' clause.
    ''' </summary>
    Private Sub TextBox30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox30.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox40_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox40.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox41_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox41.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox42_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox42.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox43_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox43.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox44_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox44.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox45_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox45.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox46_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox46.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox47_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox47.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox48_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox48.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox49_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox49.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox50_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox50.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox51_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox51.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox52_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox52.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox53_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox53.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox54_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox54.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox55_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox55.Click
        Fills(sender, 1)
    End Sub

    ''' <summary>
    ''' Reassigning Text leaves the selection empty, and Fills then sets only SelectionStart. After
    ''' a click, nothing in the name field is selected and the caret sits alone at the end.
    ''' </summary>
    Private Sub TextBox56_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox56.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox57_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox57.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox58_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox58.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox59_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox59.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox60_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox60.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox61_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox61.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox62_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox62.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox63_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox63.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox64_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox64.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox65_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox65.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox66_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox66.Click
        Fills(sender, 1)
    End Sub

    ''' <summary>
    ''' These handlers differ only in the box named after Handles. One Sub with a list such as
    ''' "Handles TextBox66.Click, TextBox67.Click" would behave the same, because Fills uses nothing
    ''' from the event but sender.
    ''' </summary>
    Private Sub TextBox67_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox67.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox68_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox68.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox69_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox69.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox70_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox70.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox71_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox71.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox72_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox72.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox73_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox73.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox74_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox74.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox75_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox75.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox76_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox76.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox77_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox77.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox78_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox78.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox79_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox79.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox80_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox80.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox81_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox81.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox82_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox82.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox83_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox83.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox84_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox84.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox85_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox85.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox86_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox86.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox87_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox87.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox88_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox88.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox89_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox89.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox90_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox90.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox91_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox91.Click
        Fills(sender, 1)
    End Sub

    ''' <summary>
    ''' Fills updates the name field directly. It can do so because Click is raised on the thread
    ''' that owns the form's controls; a call to Fills from any other thread would have to go
    ''' through Invoke.
    ''' </summary>
    Private Sub TextBox92_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox92.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox93_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox93.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox94_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox94.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox95_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox95.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox96_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox96.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox97_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox97.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox98_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox98.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox99_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox99.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox100_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox100.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox101_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox101.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox102_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox102.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox103_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox103.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox104_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox104.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox105_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox105.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox106_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox106.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox107_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox107.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox108_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox108.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox109_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox109.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox110_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox110.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox111_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox111.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox112_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox112.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox113_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox113.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox114_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox114.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox115_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox115.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox116_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox116.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox117_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox117.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox118_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox118.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox119_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox119.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox120_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox120.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox121_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox121.Click
        Fills(sender, 1)
    End Sub

    Private Sub TextBox122_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox122.Click
        Fills(sender, 1)
    End Sub

    ''' <summary>
    ''' A Handles clause follows whatever object its WithEvents field holds. If this field is
    ''' assigned a different box, this handler is detached from the old box and attached to the new
    ''' one, and from then on the new box's Text is what a click appends.
    ''' </summary>
    Private Sub TextBox123_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox123.Click
        Fills(sender, 1)
    End Sub

End Class
