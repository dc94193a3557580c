Partial Public Class FrmTamil
    Inherits Form

    ''' <summary>
    ''' Every cell handler in this class has the same body. It passes the clicked control, as
    ''' sender, to Fills together with the constant 1. The character entered therefore depends only
    ''' on which cell raised the event, never on which handler ran. Keep passing sender: a handler
    ''' that passed a fixed control would enter that control's character for whatever cell was
    ''' clicked.
    ''' </summary>
    Private Sub TextBox124_Click(sender As Object, e As EventArgs) Handles TextBox124.Click
        ' The 1 is the same for every cell on this form. Changing it here alone would make this
        ' one cell behave differently from all its neighbours.
        Call Fills(sender, 1)
    End Sub
    ''' <summary>
    ''' Being Private, this handler cannot be called from outside FrmTamil. It runs when TextBox125
    ''' raises Click, or when code inside the class calls it with its own sender and event
    ''' arguments.
    ''' </summary>
    Private Sub TextBox125_Click(sender As Object, e As EventArgs) Handles TextBox125.Click
        ' The event arguments in e are not forwarded, so Fills learns nothing from them, such as
        ' where the click landed; only the control and the constant reach it.
        Call Fills(sender, 1)
    End Sub
    ''' <summary>
    ''' The clicked box takes focus on mouse down, so its Enter and GotFocus events have already run
    ''' by the time Click reaches this method after the button is released.
    ''' </summary>
    Private Sub TextBox126_Click(sender As Object, e As EventArgs) Handles TextBox126.Click
        ' Fills runs synchronously on the UI thread inside the Click event, so the form neither
        ' repaints nor takes further clicks until it returns. Any slow work added to Fills is felt
        ' on every cell.
        Call Fills(sender, 1)
    End Sub
    Private Sub TextBox127_Click(sender As Object, e As EventArgs) Handles TextBox127.Click
        ' Call is optional before a Sub invocation in Visual Basic; Fills(sender, 1) written alone
        ' compiles to the same call.
        Call Fills(sender, 1)
    End Sub

    ''' <summary>
    ''' A breakpoint placed in this method stops only for clicks on TextBox128, which makes one
    ''' separate handler per cell useful when tracing a single cell.
    ''' </summary>
    Private Sub TextBox128_Click(sender As Object, e As EventArgs) Handles TextBox128.Click
        ' sender arrives typed as Object and is handed on unchanged. Whatever type Fills expects
        ' of its first argument, every control wired in this file must be of that kind.
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox129_Click(sender As Object, e As EventArgs) Handles TextBox129.Click
        ' Any exception thrown by Fills is not caught here. It propagates out of the Click event
        ' unhandled and abandons the rest of this click's processing.
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox130_Click(sender As Object, e As EventArgs) Handles TextBox130.Click
        ' The literal 1 is an Integer. Every call in this file passes it, so no click from these
        ' cells reaches Fills with any other value in that position.
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox131_Click(sender As Object, e As EventArgs) Handles TextBox131.Click
        ' A click on TextBox131 makes sender the very object held in the TextBox131 field. Inside
        ' Fills, sender Is TextBox131 is then True and sender Is TextBox130 is False.
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox132_Click(sender As Object, e As EventArgs) Handles TextBox132.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox133_Click(sender As Object, e As EventArgs) Handles TextBox133.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox134_Click(sender As Object, e As EventArgs) Handles TextBox134.Click
        ' The (sender As Object, e As EventArgs) signature matches the EventHandler delegate used
        ' by Click. Visual Basic would also accept a parameterless method here through relaxed
        ' delegate conversion, but such a method could not forward sender.
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox135_Click(sender As Object, e As EventArgs) Handles TextBox135.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox136_Click(sender As Object, e As EventArgs) Handles TextBox136.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox137_Click(sender As Object, e As EventArgs) Handles TextBox137.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox138_Click(sender As Object, e As EventArgs) Handles TextBox138.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox139_Click(sender As Object, e As EventArgs) Handles TextBox139.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox140_Click(sender As Object, e As EventArgs) Handles TextBox140.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox141_Click(sender As Object, e As EventArgs) Handles TextBox141.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox142_Click(sender As Object, e As EventArgs) Handles TextBox142.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox143_Click(sender As Object, e As EventArgs) Handles TextBox143.Click
        ' Two quick clicks on different cells produce two separate calls to Fills, in click order,
        ' each finished before the next begins, because both arrive through the form's one message
        ' loop.
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox144_Click(sender As Object, e As EventArgs) Handles TextBox144.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox145_Click(sender As Object, e As EventArgs) Handles TextBox145.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox146_Click(sender As Object, e As EventArgs) Handles TextBox146.Click
        Call Fills(sender, 1)
    End Sub

    ''' <summary>
    ''' From here on, a Handles clause binds each method to its control's Click event. For that,
    ''' TextBox147 must be declared WithEvents. The binding follows the field: when the field is
    ''' assigned a control, the handler moves to that control, and renaming or removing the control
    ''' breaks this line at compile time.
    ''' </summary>
    Private Sub TextBox147_Click(sender As Object, e As EventArgs) Handles TextBox147.Click
        ' Calling this method directly, for example with TextBox147 and EventArgs.Empty as
        ' arguments, reaches Fills exactly as a mouse click would, since only sender and the
        ' constant 1 are used.
        Call Fills(sender, 1)
    End Sub

    ''' <summary>
    ''' Because sender identifies the cell, one method whose Handles clause lists several controls
    ''' would enter the same characters as these separate methods.
    ''' </summary>
    Private Sub TextBox148_Click(sender As Object, e As EventArgs) Handles TextBox148.Click
        ' Called directly with Nothing as sender, this handler would pass Nothing to Fills. The
        ' Click event itself always passes the control that raised it.
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox149_Click(sender As Object, e As EventArgs) Handles TextBox149.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox150_Click(sender As Object, e As EventArgs) Handles TextBox150.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox151_Click(sender As Object, e As EventArgs) Handles TextBox151.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox152_Click(sender As Object, e As EventArgs) Handles TextBox152.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox153_Click(sender As Object, e As EventArgs) Handles TextBox153.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox154_Click(sender As Object, e As EventArgs) Handles TextBox154.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox155_Click(sender As Object, e As EventArgs) Handles TextBox155.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox156_Click(sender As Object, e As EventArgs) Handles TextBox156.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox157_Click(sender As Object, e As EventArgs) Handles TextBox157.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox158_Click(sender As Object, e As EventArgs) Handles TextBox158.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox159_Click(sender As Object, e As EventArgs) Handles TextBox159.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox160_Click(sender As Object, e As EventArgs) Handles TextBox160.Click
        ' Deleting this method unwires TextBox160 without any error. The box still takes focus and
        ' a caret on click, but Fills is no longer called for it.
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox161_Click(sender As Object, e As EventArgs) Handles TextBox161.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox162_Click(sender As Object, e As EventArgs) Handles TextBox162.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox163_Click(sender As Object, e As EventArgs) Handles TextBox163.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox164_Click(sender As Object, e As EventArgs) Handles TextBox164.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox165_Click(sender As Object, e As EventArgs) Handles TextBox165.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox166_Click(sender As Object, e As EventArgs) Handles TextBox166.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox167_Click(sender As Object, e As EventArgs) Handles TextBox167.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox168_Click(sender As Object, e As EventArgs) Handles TextBox168.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox169_Click(sender As Object, e As EventArgs) Handles TextBox169.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox170_Click(sender As Object, e As EventArgs) Handles TextBox170.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox171_Click(sender As Object, e As EventArgs) Handles TextBox171.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox172_Click(sender As Object, e As EventArgs) Handles TextBox172.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox173_Click(sender As Object, e As EventArgs) Handles TextBox173.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox174_Click(sender As Object, e As EventArgs) Handles TextBox174.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox175_Click(sender As Object, e As EventArgs) Handles TextBox175.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox176_Click(sender As Object, e As EventArgs) Handles TextBox176.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox177_Click(sender As Object, e As EventArgs) Handles TextBox177.Click
        ' Nothing in this handler reads or changes form state. Every effect of a click on
        ' TextBox177 comes from Fills, so behaviour can be changed for all cells at once by
        ' changing Fills alone.
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox178_Click(sender As Object, e As EventArgs) Handles TextBox178.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox179_Click(sender As Object, e As EventArgs) Handles TextBox179.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox180_Click(sender As Object, e As EventArgs) Handles TextBox180.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox181_Click(sender As Object, e As EventArgs) Handles TextBox181.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox182_Click(sender As Object, e As EventArgs) Handles TextBox182.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox183_Click(sender As Object, e As EventArgs) Handles TextBox183.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox184_Click(sender As Object, e As EventArgs) Handles TextBox184.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox185_Click(sender As Object, e As EventArgs) Handles TextBox185.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox186_Click(sender As Object, e As EventArgs) Handles TextBox186.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox187_Click(sender As Object, e As EventArgs) Handles TextBox187.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox188_Click(sender As Object, e As EventArgs) Handles TextBox188.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox189_Click(sender As Object, e As EventArgs) Handles TextBox189.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox190_Click(sender As Object, e As EventArgs) Handles TextBox190.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox191_Click(sender As Object, e As EventArgs) Handles TextBox191.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox192_Click(sender As Object, e As EventArgs) Handles TextBox192.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox193_Click(sender As Object, e As EventArgs) Handles TextBox193.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox194_Click(sender As Object, e As EventArgs) Handles TextBox194.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox195_Click(sender As Object, e As EventArgs) Handles TextBox195.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox196_Click(sender As Object, e As EventArgs) Handles TextBox196.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox197_Click(sender As Object, e As EventArgs) Handles TextBox197.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox198_Click(sender As Object, e As EventArgs) Handles TextBox198.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox199_Click(sender As Object, e As EventArgs) Handles TextBox199.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox200_Click(sender As Object, e As EventArgs) Handles TextBox200.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox201_Click(sender As Object, e As EventArgs) Handles TextBox201.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox202_Click(sender As Object, e As EventArgs) Handles TextBox202.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox203_Click(sender As Object, e As EventArgs) Handles TextBox203.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox204_Click(sender As Object, e As EventArgs) Handles TextBox204.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox205_Click(sender As Object, e As EventArgs) Handles TextBox205.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox206_Click(sender As Object, e As EventArgs) Handles TextBox206.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox207_Click(sender As Object, e As EventArgs) Handles TextBox207.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox208_Click(sender As Object, e As EventArgs) Handles TextBox208.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox209_Click(sender As Object, e As EventArgs) Handles TextBox209.Click
        Call Fills(sender, 1)
    End Sub

    ''' <summary>
    ''' TextBox20 through TextBox29 come after TextBox209 in this file. The order of handlers has no
    ''' effect, since each one is bound by its own Handles clause and not by its position.
    ''' </summary>
    Private Sub TextBox20_Click(sender As Object, e As EventArgs) Handles TextBox20.Click
        ' The handler does not read TextBox20's own text or properties. Anything Fills needs from
        ' the cell it must get through the sender reference.
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox21_Click(sender As Object, e As EventArgs) Handles TextBox21.Click
        ' TextBox21 and TextBox210 are unrelated fields. The Handles clause names the field
        ' exactly, so a click on one never reaches the other's handler.
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox22_Click(sender As Object, e As EventArgs) Handles TextBox22.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox23_Click(sender As Object, e As EventArgs) Handles TextBox23.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox24_Click(sender As Object, e As EventArgs) Handles TextBox24.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox25_Click(sender As Object, e As EventArgs) Handles TextBox25.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox26_Click(sender As Object, e As EventArgs) Handles TextBox26.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox27_Click(sender As Object, e As EventArgs) Handles TextBox27.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox28_Click(sender As Object, e As EventArgs) Handles TextBox28.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox29_Click(sender As Object, e As EventArgs) Handles TextBox29.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox250_Click(sender As Object, e As EventArgs) Handles TextBox250.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox251_Click(sender As Object, e As EventArgs) Handles TextBox251.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox252_Click(sender As Object, e As EventArgs) Handles TextBox252.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox253_Click(sender As Object, e As EventArgs) Handles TextBox253.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox254_Click(sender As Object, e As EventArgs) Handles TextBox254.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox255_Click(sender As Object, e As EventArgs) Handles TextBox255.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox256_Click(sender As Object, e As EventArgs) Handles TextBox256.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox257_Click(sender As Object, e As EventArgs) Handles TextBox257.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox258_Click(sender As Object, e As EventArgs) Handles TextBox258.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox259_Click(sender As Object, e As EventArgs) Handles TextBox259.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox260_Click(sender As Object, e As EventArgs) Handles TextBox260.Click
        Call Fills(sender, 1)
    End Sub

    ''' <summary>
    ''' Handles clauses resume here with TextBox261. Renaming any of these controls requires the
    ''' matching Handles clause to be updated in step.
    ''' </summary>
    Private Sub TextBox261_Click(sender As Object, e As EventArgs) Handles TextBox261.Click
        ' Because the 1 is written out in each call rather than read from a shared field, giving
        ' one cell a different value means editing that cell's call alone, and the others keep
        ' passing 1.
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox262_Click(sender As Object, e As EventArgs) Handles TextBox262.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox263_Click(sender As Object, e As EventArgs) Handles TextBox263.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox264_Click(sender As Object, e As EventArgs) Handles TextBox264.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox265_Click(sender As Object, e As EventArgs) Handles TextBox265.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox266_Click(sender As Object, e As EventArgs) Handles TextBox266.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox267_Click(sender As Object, e As EventArgs) Handles TextBox267.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox268_Click(sender As Object, e As EventArgs) Handles TextBox268.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox269_Click(sender As Object, e As EventArgs) Handles TextBox269.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox270_Click(sender As Object, e As EventArgs) Handles TextBox270.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox271_Click(sender As Object, e As EventArgs) Handles TextBox271.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox272_Click(sender As Object, e As EventArgs) Handles TextBox272.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox273_Click(sender As Object, e As EventArgs) Handles TextBox273.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox274_Click(sender As Object, e As EventArgs) Handles TextBox274.Click
        ' Fills receives the control object itself, not a copy of its text. Any change Fills makes
        ' through sender is therefore made to the visible cell.
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox275_Click(sender As Object, e As EventArgs) Handles TextBox275.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox276_Click(sender As Object, e As EventArgs) Handles TextBox276.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox277_Click(sender As Object, e As EventArgs) Handles TextBox277.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox278_Click(sender As Object, e As EventArgs) Handles TextBox278.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox279_Click(sender As Object, e As EventArgs) Handles TextBox279.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox280_Click(sender As Object, e As EventArgs) Handles TextBox280.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox281_Click(sender As Object, e As EventArgs) Handles TextBox281.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox282_Click(sender As Object, e As EventArgs) Handles TextBox282.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox283_Click(sender As Object, e As EventArgs) Handles TextBox283.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox284_Click(sender As Object, e As EventArgs) Handles TextBox284.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox285_Click(sender As Object, e As EventArgs) Handles TextBox285.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox286_Click(sender As Object, e As EventArgs) Handles TextBox286.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox287_Click(sender As Object, e As EventArgs) Handles TextBox287.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox288_Click(sender As Object, e As EventArgs) Handles TextBox288.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox289_Click(sender As Object, e As EventArgs) Handles TextBox289.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox290_Click(sender As Object, e As EventArgs) Handles TextBox290.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox291_Click(sender As Object, e As EventArgs) Handles TextBox291.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox292_Click(sender As Object, e As EventArgs) Handles TextBox292.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox293_Click(sender As Object, e As EventArgs) Handles TextBox293.Click
        Call Fills(sender, 1)
    End Sub

    ''' <summary>
    ''' The numbering in the method names does not matter to Fills. Only the sender object reaches
    ''' it, so the name of a cell and its handler can differ without changing the character entered.
    ''' </summary>
    Private Sub TextBox295_Click(sender As Object, e As EventArgs) Handles TextBox295.Click
        ' The event argument e is available here but discarded. Extra information from the click
        ' would need a change to both this call and the parameters of Fills.
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox296_Click(sender As Object, e As EventArgs) Handles TextBox296.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox298_Click(sender As Object, e As EventArgs) Handles TextBox298.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox299_Click(sender As Object, e As EventArgs) Handles TextBox299.Click
        Call Fills(sender, 1)
    End Sub

    ''' <summary>
    ''' Each Handles clause attaches exactly one method per Click. Adding a second method that also
    ''' handles TextBox300.Click would call Fills twice for a single click.
    ''' </summary>
    Private Sub TextBox300_Click(sender As Object, e As EventArgs) Handles TextBox300.Click
        ' If Fills also moves focus to another control, that happens after this cell has already
        ' taken focus from the click, so focus events run on both controls in turn.
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox301_Click(sender As Object, e As EventArgs) Handles TextBox301.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox302_Click(sender As Object, e As EventArgs) Handles TextBox302.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox303_Click(sender As Object, e As EventArgs) Handles TextBox303.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox304_Click(sender As Object, e As EventArgs) Handles TextBox304.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox305_Click(sender As Object, e As EventArgs) Handles TextBox305.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox306_Click(sender As Object, e As EventArgs) Handles TextBox306.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox307_Click(sender As Object, e As EventArgs) Handles TextBox307.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox308_Click(sender As Object, e As EventArgs) Handles TextBox308.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox309_Click(sender As Object, e As EventArgs) Handles TextBox309.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox310_Click(sender As Object, e As EventArgs) Handles TextBox310.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox311_Click(sender As Object, e As EventArgs) Handles TextBox311.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox312_Click(sender As Object, e As EventArgs) Handles TextBox312.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox313_Click(sender As Object, e As EventArgs) Handles TextBox313.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox314_Click(sender As Object, e As EventArgs) Handles TextBox314.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox315_Click(sender As Object, e As EventArgs) Handles TextBox315.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox316_Click(sender As Object, e As EventArgs) Handles TextBox316.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox317_Click(sender As Object, e As EventArgs) Handles TextBox317.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox318_Click(sender As Object, e As EventArgs) Handles TextBox318.Click
        ' Each cell's handler is independent. A mistake in one Handles clause or call affects only
        ' that cell, which is why each cell must be checked on its own after edits.
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox319_Click(sender As Object, e As EventArgs) Handles TextBox319.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox320_Click(sender As Object, e As EventArgs) Handles TextBox320.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox321_Click(sender As Object, e As EventArgs) Handles TextBox321.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox322_Click(sender As Object, e As EventArgs) Handles TextBox322.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox323_Click(sender As Object, e As EventArgs) Handles TextBox323.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox324_Click(sender As Object, e As EventArgs) Handles TextBox324.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox325_Click(sender As Object, e As EventArgs) Handles TextBox325.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox326_Click(sender As Object, e As EventArgs) Handles TextBox326.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox327_Click(sender As Object, e As EventArgs) Handles TextBox327.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox328_Click(sender As Object, e As EventArgs) Handles TextBox328.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox329_Click(sender As Object, e As EventArgs) Handles TextBox329.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox330_Click(sender As Object, e As EventArgs) Handles TextBox330.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox331_Click(sender As Object, e As EventArgs) Handles TextBox331.Click
        Call Fills(sender, 1)
    End Sub

    Private Sub TextBox332_Click(sender As Object, e As EventArgs) Handles TextBox332.Click
        Call Fills(sender, 1)
    End Sub

    ''' <summary>
    ''' Adding a new cell takes a control declared WithEvents and a handler of this same shape, one
    ''' that forwards sender and 1 to Fills. The character the new cell enters is then taken from
    ''' the cell itself.
    ''' </summary>
    Private Sub TextBox333_Click(sender As Object, e As EventArgs) Handles TextBox333.Click
        ' TextBox333 is the last cell wired in this file. Its handler passes only sender and 1, so
        ' Fills cannot tell from its arguments which method forwarded the click.
        Call Fills(sender, 1)
    End Sub

End Class
