Partial Public Class WebColorPicker
    Inherits System.Windows.Forms.UserControl

#Region " Color sets "

    ''' <summary>
    ''' Runs once, when the control is first created. initializeColorBy must fill colordata before
    ''' any handler is attached, because every swatch handler looks up colordata by the swatch's
    ''' Tag. Each AddHandler adds another subscription rather than replacing one, so running this
    ''' routine a second time would make every click and hover run its handler twice.
    ''' </summary>
    Private Sub ColorPicker_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' ---------------------------------
        ' Build color data for the control.
        initializeColorBy()

        ' -------------------------------------
        ' Add click event handler to PictureBox
        AddHandler PictureBox001.Click, AddressOf PictureBox_Click
        ' Each AddHandler hands over only a delegate to the shared handler; no color travels with
        ' it. When PictureBox002 is clicked, the handler receives PictureBox002 itself as sender
        ' and finds its color only through that control's Tag. Swapping two swatches' Tags
        ' therefore swaps the colors they select while this list stays the same. The order of
        ' these lines has no effect, since each swatch raises its own Click event.
        AddHandler PictureBox002.Click, AddressOf PictureBox_Click
        AddHandler PictureBox003.Click, AddressOf PictureBox_Click
        AddHandler PictureBox004.Click, AddressOf PictureBox_Click
        AddHandler PictureBox005.Click, AddressOf PictureBox_Click
        AddHandler PictureBox006.Click, AddressOf PictureBox_Click
        AddHandler PictureBox007.Click, AddressOf PictureBox_Click
        AddHandler PictureBox008.Click, AddressOf PictureBox_Click
        AddHandler PictureBox009.Click, AddressOf PictureBox_Click
        AddHandler PictureBox010.Click, AddressOf PictureBox_Click
        AddHandler PictureBox011.Click, AddressOf PictureBox_Click
        AddHandler PictureBox012.Click, AddressOf PictureBox_Click
        AddHandler PictureBox013.Click, AddressOf PictureBox_Click
        AddHandler PictureBox014.Click, AddressOf PictureBox_Click
        AddHandler PictureBox015.Click, AddressOf PictureBox_Click
        AddHandler PictureBox016.Click, AddressOf PictureBox_Click
        AddHandler PictureBox017.Click, AddressOf PictureBox_Click
        AddHandler PictureBox018.Click, AddressOf PictureBox_Click
        AddHandler PictureBox019.Click, AddressOf PictureBox_Click
        AddHandler PictureBox020.Click, AddressOf PictureBox_Click
        AddHandler PictureBox021.Click, AddressOf PictureBox_Click
        AddHandler PictureBox022.Click, AddressOf PictureBox_Click
        AddHandler PictureBox023.Click, AddressOf PictureBox_Click
        AddHandler PictureBox024.Click, AddressOf PictureBox_Click
        AddHandler PictureBox025.Click, AddressOf PictureBox_Click
        AddHandler PictureBox026.Click, AddressOf PictureBox_Click
        AddHandler PictureBox027.Click, AddressOf PictureBox_Click
        AddHandler PictureBox028.Click, AddressOf PictureBox_Click
        AddHandler PictureBox029.Click, AddressOf PictureBox_Click
        AddHandler PictureBox030.Click, AddressOf PictureBox_Click
        AddHandler PictureBox031.Click, AddressOf PictureBox_Click
        AddHandler PictureBox032.Click, AddressOf PictureBox_Click
        AddHandler PictureBox033.Click, AddressOf PictureBox_Click
        AddHandler PictureBox034.Click, AddressOf PictureBox_Click
        AddHandler PictureBox035.Click, AddressOf PictureBox_Click
        AddHandler PictureBox036.Click, AddressOf PictureBox_Click
        AddHandler PictureBox037.Click, AddressOf PictureBox_Click
        AddHandler PictureBox038.Click, AddressOf PictureBox_Click
        AddHandler PictureBox039.Click, AddressOf PictureBox_Click
        AddHandler PictureBox040.Click, AddressOf PictureBox_Click
        AddHandler PictureBox041.Click, AddressOf PictureBox_Click
        AddHandler PictureBox042.Click, AddressOf PictureBox_Click
        AddHandler PictureBox043.Click, AddressOf PictureBox_Click
        AddHandler PictureBox044.Click, AddressOf PictureBox_Click
        AddHandler PictureBox045.Click, AddressOf PictureBox_Click
        AddHandler PictureBox046.Click, AddressOf PictureBox_Click
        AddHandler PictureBox047.Click, AddressOf PictureBox_Click
        AddHandler PictureBox048.Click, AddressOf PictureBox_Click
        AddHandler PictureBox049.Click, AddressOf PictureBox_Click
        AddHandler PictureBox050.Click, AddressOf PictureBox_Click
        AddHandler PictureBox051.Click, AddressOf PictureBox_Click
        AddHandler PictureBox052.Click, AddressOf PictureBox_Click
        AddHandler PictureBox053.Click, AddressOf PictureBox_Click
        AddHandler PictureBox054.Click, AddressOf PictureBox_Click
        AddHandler PictureBox055.Click, AddressOf PictureBox_Click
        AddHandler PictureBox056.Click, AddressOf PictureBox_Click
        AddHandler PictureBox057.Click, AddressOf PictureBox_Click
        AddHandler PictureBox058.Click, AddressOf PictureBox_Click
        AddHandler PictureBox059.Click, AddressOf PictureBox_Click
        AddHandler PictureBox060.Click, AddressOf PictureBox_Click
        AddHandler PictureBox061.Click, AddressOf PictureBox_Click
        AddHandler PictureBox062.Click, AddressOf PictureBox_Click
        AddHandler PictureBox063.Click, AddressOf PictureBox_Click
        AddHandler PictureBox064.Click, AddressOf PictureBox_Click
        AddHandler PictureBox065.Click, AddressOf PictureBox_Click
        AddHandler PictureBox066.Click, AddressOf PictureBox_Click
        AddHandler PictureBox067.Click, AddressOf PictureBox_Click
        AddHandler PictureBox068.Click, AddressOf PictureBox_Click
        AddHandler PictureBox069.Click, AddressOf PictureBox_Click
        ' The handler does not use a swatch's name. PictureBox090 is not looked up as entry 90;
        ' its entry is whatever its Tag converts to. Renaming a swatch means changing its field
        ' name here and in the hover list. Changing which color it picks means changing its Tag.
        AddHandler PictureBox070.Click, AddressOf PictureBox_Click
        AddHandler PictureBox071.Click, AddressOf PictureBox_Click
        AddHandler PictureBox072.Click, AddressOf PictureBox_Click
        AddHandler PictureBox073.Click, AddressOf PictureBox_Click
        AddHandler PictureBox074.Click, AddressOf PictureBox_Click
        AddHandler PictureBox075.Click, AddressOf PictureBox_Click
        AddHandler PictureBox076.Click, AddressOf PictureBox_Click
        AddHandler PictureBox077.Click, AddressOf PictureBox_Click
        AddHandler PictureBox078.Click, AddressOf PictureBox_Click
        AddHandler PictureBox079.Click, AddressOf PictureBox_Click
        ' The handler casts sender to PictureBox before it reads Tag. A control of another type
        ' bound in this block would compile, because Click carries plain EventArgs, but it would
        ' throw InvalidCastException when clicked.
        AddHandler PictureBox080.Click, AddressOf PictureBox_Click
        AddHandler PictureBox081.Click, AddressOf PictureBox_Click
        AddHandler PictureBox082.Click, AddressOf PictureBox_Click
        AddHandler PictureBox083.Click, AddressOf PictureBox_Click
        AddHandler PictureBox084.Click, AddressOf PictureBox_Click
        AddHandler PictureBox085.Click, AddressOf PictureBox_Click
        AddHandler PictureBox086.Click, AddressOf PictureBox_Click
        AddHandler PictureBox087.Click, AddressOf PictureBox_Click
        AddHandler PictureBox088.Click, AddressOf PictureBox_Click
        AddHandler PictureBox089.Click, AddressOf PictureBox_Click
        AddHandler PictureBox090.Click, AddressOf PictureBox_Click
        AddHandler PictureBox091.Click, AddressOf PictureBox_Click
        AddHandler PictureBox092.Click, AddressOf PictureBox_Click
        AddHandler PictureBox093.Click, AddressOf PictureBox_Click
        AddHandler PictureBox094.Click, AddressOf PictureBox_Click
        AddHandler PictureBox095.Click, AddressOf PictureBox_Click
        AddHandler PictureBox096.Click, AddressOf PictureBox_Click
        AddHandler PictureBox097.Click, AddressOf PictureBox_Click
        AddHandler PictureBox098.Click, AddressOf PictureBox_Click
        AddHandler PictureBox099.Click, AddressOf PictureBox_Click
        AddHandler PictureBox100.Click, AddressOf PictureBox_Click
        AddHandler PictureBox101.Click, AddressOf PictureBox_Click
        AddHandler PictureBox102.Click, AddressOf PictureBox_Click
        AddHandler PictureBox103.Click, AddressOf PictureBox_Click
        AddHandler PictureBox104.Click, AddressOf PictureBox_Click
        AddHandler PictureBox105.Click, AddressOf PictureBox_Click
        AddHandler PictureBox106.Click, AddressOf PictureBox_Click
        AddHandler PictureBox107.Click, AddressOf PictureBox_Click
        AddHandler PictureBox108.Click, AddressOf PictureBox_Click
        AddHandler PictureBox109.Click, AddressOf PictureBox_Click
        AddHandler PictureBox110.Click, AddressOf PictureBox_Click
        AddHandler PictureBox111.Click, AddressOf PictureBox_Click
        AddHandler PictureBox112.Click, AddressOf PictureBox_Click
        AddHandler PictureBox113.Click, AddressOf PictureBox_Click
        AddHandler PictureBox114.Click, AddressOf PictureBox_Click
        AddHandler PictureBox115.Click, AddressOf PictureBox_Click
        AddHandler PictureBox116.Click, AddressOf PictureBox_Click
        AddHandler PictureBox117.Click, AddressOf PictureBox_Click
        AddHandler PictureBox118.Click, AddressOf PictureBox_Click
        AddHandler PictureBox119.Click, AddressOf PictureBox_Click
        AddHandler PictureBox120.Click, AddressOf PictureBox_Click
        AddHandler PictureBox121.Click, AddressOf PictureBox_Click
        AddHandler PictureBox122.Click, AddressOf PictureBox_Click
        AddHandler PictureBox123.Click, AddressOf PictureBox_Click
        AddHandler PictureBox124.Click, AddressOf PictureBox_Click
        AddHandler PictureBox125.Click, AddressOf PictureBox_Click
        AddHandler PictureBox126.Click, AddressOf PictureBox_Click
        AddHandler PictureBox127.Click, AddressOf PictureBox_Click
        AddHandler PictureBox128.Click, AddressOf PictureBox_Click
        AddHandler PictureBox129.Click, AddressOf PictureBox_Click
        AddHandler PictureBox130.Click, AddressOf PictureBox_Click
        AddHandler PictureBox131.Click, AddressOf PictureBox_Click
        AddHandler PictureBox132.Click, AddressOf PictureBox_Click
        AddHandler PictureBox133.Click, AddressOf PictureBox_Click
        AddHandler PictureBox134.Click, AddressOf PictureBox_Click
        AddHandler PictureBox135.Click, AddressOf PictureBox_Click
        AddHandler PictureBox136.Click, AddressOf PictureBox_Click
        AddHandler PictureBox137.Click, AddressOf PictureBox_Click
        AddHandler PictureBox138.Click, AddressOf PictureBox_Click
        AddHandler PictureBox139.Click, AddressOf PictureBox_Click
        ' PictureBox140 is the last numbered swatch bound here. A new swatch needs three things to
        ' work: a line in this Click list, a matching line in the MouseHover list, and a Tag that
        ' converts to an Integer key holding a WebColorItem in colordata. A new swatch left
        ' without a Tag converts to 0, so it selects whatever entry 0 holds.
        AddHandler PictureBox140.Click, AddressOf PictureBox_Click
        ' The fourteen pbPrimary swatches share the same handler as the 140 numbered ones, 154
        ' swatches in all, so their Tags must also be keys into colordata.
        AddHandler pbPrimary01.Click, AddressOf PictureBox_Click
        ' A pbPrimary swatch that carries the same Tag value as a numbered swatch reads the same
        ' colordata entry, so both pick the same color and the handler cannot tell them apart. A
        ' name listed twice, such as pbPrimary02 on two lines, would run PictureBox_Click twice
        ' per click. Both runs write the same values, so the screen ends the same.
        AddHandler pbPrimary02.Click, AddressOf PictureBox_Click
        AddHandler pbPrimary03.Click, AddressOf PictureBox_Click
        AddHandler pbPrimary04.Click, AddressOf PictureBox_Click
        AddHandler pbPrimary05.Click, AddressOf PictureBox_Click
        AddHandler pbPrimary06.Click, AddressOf PictureBox_Click
        AddHandler pbPrimary07.Click, AddressOf PictureBox_Click
        AddHandler pbPrimary08.Click, AddressOf PictureBox_Click
        AddHandler pbPrimary09.Click, AddressOf PictureBox_Click
        AddHandler pbPrimary10.Click, AddressOf PictureBox_Click
        AddHandler pbPrimary11.Click, AddressOf PictureBox_Click
        AddHandler pbPrimary12.Click, AddressOf PictureBox_Click
        AddHandler pbPrimary13.Click, AddressOf PictureBox_Click
        ' This routine runs on the UI thread, and no click or hover is processed until it returns.
        ' So it does not matter whether the Click list or the MouseHover list is attached first.
        AddHandler pbPrimary14.Click, AddressOf PictureBox_Click

        ' -------------------------------------------
        ' Add mouse hover event handler to PictureBox
        AddHandler PictureBox001.MouseHover, AddressOf PictureBox_MouseHover
        ' This list must name the same swatches as the Click list above. A swatch that appears
        ' only there can be chosen but never previewed, and a swatch that appears in neither list
        ' does not respond at all.
        AddHandler PictureBox002.MouseHover, AddressOf PictureBox_MouseHover
        ' This list keeps the same sequence as the Click list: PictureBox002 through
        ' PictureBox140, then pbPrimary01 through pbPrimary14. A missing or doubled name shows up
        ' when the two blocks are compared line against line.
        AddHandler PictureBox003.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox004.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox005.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox006.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox007.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox008.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox009.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox010.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox011.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox012.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox013.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox014.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox015.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox016.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox017.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox018.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox019.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox020.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox021.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox022.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox023.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox024.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox025.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox026.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox027.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox028.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox029.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox030.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox031.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox032.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox033.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox034.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox035.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox036.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox037.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox038.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox039.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox040.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox041.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox042.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox043.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox044.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox045.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox046.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox047.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox048.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox049.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox050.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox051.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox052.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox053.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox054.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox055.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox056.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox057.MouseHover, AddressOf PictureBox_MouseHover
        ' Hover and click use separate handlers that perform the same lookup. A swatch bound here
        ' with a Tag that has no valid entry fails as soon as the pointer rests on it, before it
        ' is ever clicked.
        AddHandler PictureBox058.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox059.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox060.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox061.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox062.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox063.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox064.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox065.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox066.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox067.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox068.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox069.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox070.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox071.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox072.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox073.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox074.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox075.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox076.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox077.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox078.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox079.MouseHover, AddressOf PictureBox_MouseHover
        ' MouseHover fires only after the pointer has stayed still for the system hover time.
        ' Sweeping quickly across several swatches may preview none of them, and the label and
        ' chip then keep whatever they showed last.
        AddHandler PictureBox080.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox081.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox082.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox083.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox084.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox085.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox086.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox087.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox088.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox089.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox090.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox091.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox092.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox093.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox094.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox095.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox096.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox097.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox098.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox099.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox100.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox101.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox102.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox103.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox104.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox105.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox106.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox107.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox108.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox109.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox110.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox111.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox112.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox113.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox114.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox115.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox116.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox117.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox118.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox119.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox120.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox121.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox122.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox123.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox124.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox125.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox126.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox127.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox128.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox129.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox130.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox131.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox132.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox133.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox134.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox135.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox136.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox137.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox138.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox139.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler PictureBox140.MouseHover, AddressOf PictureBox_MouseHover
        ' The primary swatches preview through the same Tag lookup as the numbered ones. A Tag
        ' that works for clicking therefore also works for hovering.
        AddHandler pbPrimary01.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler pbPrimary02.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler pbPrimary03.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler pbPrimary04.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler pbPrimary05.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler pbPrimary06.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler pbPrimary07.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler pbPrimary08.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler pbPrimary09.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler pbPrimary10.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler pbPrimary11.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler pbPrimary12.MouseHover, AddressOf PictureBox_MouseHover
        AddHandler pbPrimary13.MouseHover, AddressOf PictureBox_MouseHover
        ' When this line finishes, this routine has given each of the 154 swatches exactly one
        ' Click subscription and one MouseHover subscription.
        AddHandler pbPrimary14.MouseHover, AddressOf PictureBox_MouseHover
    End Sub

#End Region


#Region " General events "

    ''' <summary>
    ''' Makes the clicked swatch the chosen color. All swatches share this handler, so the sender's
    ''' Tag is the only thing that tells them apart. The Tag is read as an Integer key into
    ''' colordata, and the entry found must be a WebColorItem or the cast throws
    ''' InvalidCastException. A Tag of Nothing converts to 0, a numeric string such as "12" converts
    ''' to 12, and a non-numeric Tag throws.
    ''' </summary>
    Private Sub PictureBox_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        ' The label line runs before the chip line. If the Tag fails to convert, or the entry is
        ' not a WebColorItem, the exception stops the handler here and nothing on screen changes.
        ' If this line succeeds but Color.FromArgb below throws, the label shows the new text
        ' while the chip and UCI_ChosenColor keep the previous color. A fractional Tag is rounded
        ' half to even by the Integer conversion, so 2.5 selects entry 2 and 3.5 selects entry 4.
        lblChosenColor.Text = CType(colordata(CType(CType(sender, PictureBox).Tag, Integer)), WebColorItem).ToString() & " - " & CType(colordata(CType(CType(sender, PictureBox).Tag, Integer)), WebColorItem).SerializedColorComponents
        ' Color.FromArgb with three arguments gives an opaque color with alpha 255. It throws
        ' ArgumentException if any component lies outside 0 to 255. The result is not a known
        ' color, so its Name is the hex ARGB text. For example, red 255, green 128 and blue 0
        ' gives "ffff8000".
        pbSelectedColorChip.BackColor = Color.FromArgb(CType(colordata(CType(CType(sender, PictureBox).Tag, Integer)), WebColorItem).RedComponent, CType(colordata(CType(CType(sender, PictureBox).Tag, Integer)), WebColorItem).GreenComponent, CType(colordata(CType(CType(sender, PictureBox).Tag, Integer)), WebColorItem).BlueComponent)
        ' Only a click stores the chosen color. Hovering changes the display alone, and the panel
        ' and control mouse handlers below restore it from this field. The value kept is the
        ' chip's color, so those restores pass ProperNameFromColor the hex Name text rather than
        ' the WebColorItem text shown on the line above.
        UCI_ChosenColor = pbSelectedColorChip.BackColor

    End Sub

#End Region


#Region " General mouse events. "

    ''' <summary>
    ''' Previews the swatch under the pointer without touching UCI_ChosenColor. Windows Forms raises
    ''' MouseHover once after the pointer rests on a control, and not again until the pointer leaves
    ''' and re-enters it. The same Tag and colordata rules as PictureBox_Click apply here.
    ''' </summary>
    Private Sub PictureBox_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs)

        ' The label text here is built exactly as in the Click handler, so a hovered swatch and a
        ' clicked swatch read the same. Unlike a click, nothing is stored here, and the next
        ' restore handler to fire replaces this text with the chosen color's.
        lblChosenColor.Text = CType(colordata(CType(CType(sender, PictureBox).Tag, Integer)), WebColorItem).ToString() & " - " & CType(colordata(CType(CType(sender, PictureBox).Tag, Integer)), WebColorItem).SerializedColorComponents
        ' The chip now shows the hovered color, while UCI_ChosenColor still holds the last clicked
        ' one. The two differ until a click or a restore handler brings them back together.
        ' Clicking the swatch that was just previewed stores the same color shown here, because
        ' both handlers build it from the same entry in the same way.
        pbSelectedColorChip.BackColor = Color.FromArgb(CType(colordata(CType(CType(sender, PictureBox).Tag, Integer)), WebColorItem).RedComponent, CType(colordata(CType(CType(sender, PictureBox).Tag, Integer)), WebColorItem).GreenComponent, CType(colordata(CType(CType(sender, PictureBox).Tag, Integer)), WebColorItem).BlueComponent)

    End Sub

    ''' <summary>
    ''' Mouse events go to the control under the pointer. So this fires only over Panel1's own
    ''' surface between the swatches, never while over a swatch. Moving there undoes a hover preview
    ''' by showing UCI_ChosenColor again.
    ''' </summary>
    Private Sub Panel1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel1.MouseMove

        ' The label reads as the name, then the components joined by commas with no spaces. For
        ' example, 0, 128 and 255 gives "<name> - 0,128,255". R, G and B are bytes, so each part
        ' is 0 to 255.
        lblChosenColor.Text = ProperNameFromColor(UCI_ChosenColor.Name.ToString) & " - " & UCI_ChosenColor.R.ToString() & "," & UCI_ChosenColor.G.ToString() & "," & UCI_ChosenColor.B.ToString()
        ' The chip is set from the stored field rather than rebuilt from colordata, so restoring
        ' does not depend on any swatch's Tag. MouseMove repeats as the pointer moves, so the
        ' label and chip are rewritten on each move over the panel's gaps.
        pbSelectedColorChip.BackColor = UCI_ChosenColor

    End Sub

    ''' <summary>
    ''' Restores the chosen color as the pointer comes onto the control's own surface. This builds
    ''' the same text as Panel1_MouseMove. Keep the four restore handlers identical, so the display
    ''' does not depend on which one fired last.
    ''' </summary>
    Private Sub WebColorPicker_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter

        ' Name is already a String, so dropping the ToString that Panel1_MouseMove uses gives the
        ' same text. The restore handlers build the comma list from the Color's own bytes, while
        ' the swatch handlers use the item's SerializedColorComponents. The two texts for one
        ' color match only where those two forms agree.
        lblChosenColor.Text = ProperNameFromColor(UCI_ChosenColor.Name) & " - " & UCI_ChosenColor.R.ToString() & "," & UCI_ChosenColor.G.ToString() & "," & UCI_ChosenColor.B.ToString()
        ' MouseEnter fires once each time the pointer comes onto the control. By itself it
        ' restores the display only at that moment; the MouseMove handlers keep it restored after
        ' that.
        pbSelectedColorChip.BackColor = UCI_ChosenColor

    End Sub

    ''' <summary>
    ''' Leaving the control drops any hover preview, so the label and chip end on the chosen color
    ''' once the pointer is gone.
    ''' </summary>
    Private Sub WebColorPicker_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave

        ' Windows Forms also raises MouseLeave here when the pointer moves from the control's own
        ' surface onto a child such as Panel1 or a swatch. So this runs on that move as well, not
        ' only when the pointer exits the control's bounds. A swatch's hover preview can then
        ' replace this text shortly after.
        lblChosenColor.Text = ProperNameFromColor(UCI_ChosenColor.Name) & " - " & UCI_ChosenColor.R.ToString() & "," & UCI_ChosenColor.G.ToString() & "," & UCI_ChosenColor.B.ToString()
        ' The chip changes for good only on a click, which also sets the field read here.
        ' Restoring it on leave means a hover preview never stays after the pointer has left the
        ' control.
        pbSelectedColorChip.BackColor = UCI_ChosenColor

    End Sub

    ''' <summary>
    ''' Covers the parts of the control outside Panel1 and the swatches, where Panel1_MouseMove does
    ''' not fire.
    ''' </summary>
    Private Sub WebColorPicker_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove

        ' This runs on every move over the control's bare surface, so the restore holds even when
        ' a hover handler has just changed the display.
        lblChosenColor.Text = ProperNameFromColor(UCI_ChosenColor.Name) & " - " & UCI_ChosenColor.R.ToString() & "," & UCI_ChosenColor.G.ToString() & "," & UCI_ChosenColor.B.ToString()
        ' Together with Panel1_MouseMove, any movement off the swatches, over either the panel or
        ' the control itself, returns the chip and label to UCI_ChosenColor on the next mouse
        ' move.
        pbSelectedColorChip.BackColor = UCI_ChosenColor

    End Sub

#End Region


End Class
