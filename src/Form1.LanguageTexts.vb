Imports System.Threading
Imports System.Globalization
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Switches the interface to the culture named by Language_Temp and rebuilds the localized
    ''' strings on this form and on three other forms. Only "zh-CHS", "en" and "zh-CHT" refill the
    ''' language-dependent dropdowns. Any other name still clears each dropdown column. Only the
    ''' channel list and the kept tone entries are put back.
    ''' </summary>
    Sub Language_rs(ByVal Language_Temp As String)
        ' Shared by every loop in this method. Each For statement assigns its own start value, so
        ' nothing carries over from one loop to the next: the snapshot loops start at 0 and the
        ' copy-back loops start at 1.
        Dim i As Integer
        ' This must run before any ApplyResources call below. A resource manager called without a
        ' culture argument looks strings up for the current UI culture. Only the UI culture
        ' changes here; CurrentCulture, which formats numbers and dates, is left as it was. A name
        ' CultureInfo does not recognize throws at this point, before anything on the form has
        ' changed.
        Thread.CurrentThread.CurrentUICulture = New CultureInfo(Language_Temp)
        ' Stores the culture name. Every Select Case below compares it against the exact text
        ' "zh-CHS", "en" or "zh-CHT". A region-qualified name such as "en-US" is stored as it is
        ' and falls to Case Else everywhere.
        publicva.Language = Thread.CurrentThread.CurrentUICulture.ToString
        ' This manager reads Form1's resources only. The three other forms at the end need
        ' managers built from their own types.
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        ' Shown during the reload, which adds hundreds of items to the grid columns.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        ' "$this" is the designer's key for the form's own properties. Applying it can reset the
        ' caption from the resource file, which is why Me.Text is assigned after it.
        resources.ApplyResources(Me, "$this")
        ' Only the icon load is guarded here. An exception from a resource call further down is
        ' not caught in this method and goes to the caller. By then, part of the form may already
        ' show the new language.
        Try
            ' logo.ico is read from the executable's folder. If it is missing or cannot be loaded,
            ' the exception is swallowed and the form keeps its current icon.
            Dim fullname As String = Application.StartupPath & "\" & "logo.ico"
            ' The Icon constructor with a size picks the image in the file closest to 32 by 32.
            Me.Icon = New Icon(fullname, 32, 32)
        Catch ex As Exception
        End Try
        ' Set after ApplyResources so the device type name appears in the caption instead of the
        ' localized resource title.
        Me.Text = publicva.Type
        ' Walks Form1's controls recursively. Each control gets ApplyResources under its own Name,
        ' and tool strips descend into their items. ComboBox controls have each item replaced from
        ' the keys Name.Items, Name.Items1 and so on. Each DataGridView's columns get
        ' ApplyResources. The walk has no code for the item lists of grid combo-box columns, so
        ' those lists are refilled by hand below.
        ApplyResource(Me, resources)

        ' Reapplies the column's localized properties, such as its header text, before its items
        ' are read.
        resources.ApplyResources(Column亚音频解码, "Column亚音频解码")
        ' Snapshot of the column's current items. A VB Collection is 1-based, so its first item is
        ' Item(1). That is why the copy loops below read Item(i + 1).
        Dim comboBoxItems0 As New Collection
        ' Copies in index order, so comboBoxItems0.Item(1) is the column's item 0, normally the
        ' off label. An empty column gives no passes, because 0 To -1 runs no iteration, and the
        ' Collection stays at Count 0.
        For i = 0 To Column亚音频解码.Items.Count - 1
            ' Passing Nothing for Key, Before and After appends the value at the end with no key.
            ' Order is therefore kept, and equal values may appear more than once.
            comboBoxItems0.Add(Column亚音频解码.Items(i), Nothing, Nothing, Nothing)
        Next
        ' Cleared so the items can be rebuilt in the new language; every branch below starts from
        ' an empty list.
        Column亚音频解码.Items.Clear()
        ' The branch is chosen by the stored culture name. When earlier items exist, each branch
        ' writes only the first entry, and the rest come back through the copy loop after End
        ' Select.
        Select Case publicva.Language
            Case "zh-CHS"
                ' A nonzero count means the column already had items, from the designer or from an
                ' earlier call. Once a full list has been loaded, later calls with a recognized
                ' culture find items here and take this short path. The tone entries are then
                ' carried over, not re-read from the lists in this method.
                If comboBoxItems0.Count <> 0 Then
                    ' Only index 0 changes text. "关" takes the old off label's place, and the copy
                    ' loop restores indexes 1 and up unchanged, so each tone entry keeps its index
                    ' across a language switch.
                    Column亚音频解码.Items.AddRange(New Object() {"关"})
                Else
                    Column亚音频解码.Items.AddRange(New Object() {"关", "67.0", "69.3", "71.9", "74.4", "77.0", "79.7", "82.5", "85.4", "88.5", "91.5", "94.8", "97.4", "100.0", "103.5", "107.2", "110.9", "114.8", "118.8", "123.0", "127.3", "131.8", "136.5", "141.3", "146.2", "151.4", "156.7", "159.8", "162.2", "165.5", "167.9", "171.3", "173.8", "177.3", "179.9", "183.5", "186.2", "189.9", "192.8", "196.6", "199.5", "203.5", "206.5", "210.7", "218.1", "225.7", "229.1", "233.6", "241.8", "250.3", "254.1", _
                  "D017N", "D023N", "D025N", "D026N", "D031N", "D032N", "D036N", "D043N", "D047N", "D050N", "D051N", _
                  "D053N", "D054N", "D065N", "D071N", "D072N", "D073N", "D074N", "D114N", "D115N", "D116N", "D122N", _
                  "D125N", "D131N", "D132N", "D134N", "D143N", "D145N", "D152N", "D155N", "D156N", "D162N", "D165N", _
                  "D172N", "D174N", "D205N", "D212N", "D223N", "D225N", "D226N", "D243N", "D244N", "D245N", "D246N", _
                  "D251N", "D252N", "D255N", "D261N", "D263N", "D265N", "D266N", "D271N", "D274N", "D306N", "D311N", _
                  "D315N", "D325N", "D331N", "D332N", "D343N", "D346N", "D351N", "D356N", "D364N", "D365N", _
                  "D371N", "D411N", "D412N", "D413N", "D423N", "D431N", "D432N", "D445N", "D446N", "D452N", "D454N", _
                  "D455N", "D462N", "D464N", "D465N", "D466N", "D503N", "D506N", "D516N", "D523N", "D526N", "D532N", _
                  "D546N", "D565N", "D606N", "D612N", "D624N", "D627N", "D631N", "D632N", "D645N", "D654N", "D662N", _
                  "D664N", "D703N", "D712N", "D723N", "D731N", "D732N", "D734N", "D743N", "D754N", "D017I", "D023I", _
                  "D025I", "D026I", "D031I", "D032I", "D036I", "D043I", "D047I", "D050I", "D051I", "D053I", "D054I", _
                  "D065I", "D071I", "D072I", "D073I", "D074I", "D114I", "D115I", "D116I", "D122I", "D125I", "D131I", _
                  "D132I", "D134I", "D143I", "D145I", "D152I", "D155I", "D156I", "D162I", "D165I", "D172I", "D174I", _
                  "D205I", "D212I", "D223I", "D225I", "D226I", "D243I", "D244I", "D245I", "D246I", "D251I", "D252I", _
                  "D255I", "D261I", "D263I", "D265I", "D266I", "D271I", "D274I", "D306I", "D311I", "D315I", "D325I", _
                  "D331I", "D332I", "D343I", "D346I", "D351I", "D356I", "D364I", "D365I", "D371I", "D411I", "D412I", _
                  "D413I", "D423I", "D431I", "D432I", "D445I", "D446I", "D452I", "D454I", "D455I", "D462I", "D464I", _
                  "D465I", "D466I", "D503I", "D506I", "D516I", "D523I", "D526I", "D532I", "D546I", "D565I", "D606I", _
                  "D612I", "D624I", "D627I", "D631I", "D632I", "D645I", "D654I", "D662I", "D664I", "D703I", "D712I", _
                  "D723I", "D731I", "D732I", "D734I", "D743I", "D754I"})
                End If

            ' Follows the same rule as the zh-CHS branch. Only the off label differs.
            Case "en"
                If comboBoxItems0.Count <> 0 Then
                    ' "OFF" is written at index 0. The carried-over tone entries follow it at
                    ' their old indexes.
                    Column亚音频解码.Items.AddRange(New Object() {"OFF"})
                Else
                    ' Identical to the zh-CHS full list except at index 0, so indexes 1 to 264
                    ' name the same entries in both languages.
                    Column亚音频解码.Items.AddRange(New Object() {"OFF", "67.0", "69.3", "71.9", "74.4", "77.0", "79.7", "82.5", "85.4", "88.5", "91.5", "94.8", "97.4", "100.0", "103.5", "107.2", "110.9", "114.8", "118.8", "123.0", "127.3", "131.8", "136.5", "141.3", "146.2", "151.4", "156.7", "159.8", "162.2", "165.5", "167.9", "171.3", "173.8", "177.3", "179.9", "183.5", "186.2", "189.9", "192.8", "196.6", "199.5", "203.5", "206.5", "210.7", "218.1", "225.7", "229.1", "233.6", "241.8", "250.3", "254.1", _
                  "D017N", "D023N", "D025N", "D026N", "D031N", "D032N", "D036N", "D043N", "D047N", "D050N", "D051N", _
                  "D053N", "D054N", "D065N", "D071N", "D072N", "D073N", "D074N", "D114N", "D115N", "D116N", "D122N", _
                  "D125N", "D131N", "D132N", "D134N", "D143N", "D145N", "D152N", "D155N", "D156N", "D162N", "D165N", _
                  "D172N", "D174N", "D205N", "D212N", "D223N", "D225N", "D226N", "D243N", "D244N", "D245N", "D246N", _
                  "D251N", "D252N", "D255N", "D261N", "D263N", "D265N", "D266N", "D271N", "D274N", "D306N", "D311N", _
                  "D315N", "D325N", "D331N", "D332N", "D343N", "D346N", "D351N", "D356N", "D364N", "D365N", _
                  "D371N", "D411N", "D412N", "D413N", "D423N", "D431N", "D432N", "D445N", "D446N", "D452N", "D454N", _
                  "D455N", "D462N", "D464N", "D465N", "D466N", "D503N", "D506N", "D516N", "D523N", "D526N", "D532N", _
                  "D546N", "D565N", "D606N", "D612N", "D624N", "D627N", "D631N", "D632N", "D645N", "D654N", "D662N", _
                  "D664N", "D703N", "D712N", "D723N", "D731N", "D732N", "D734N", "D743N", "D754N", "D017I", "D023I", _
                  "D025I", "D026I", "D031I", "D032I", "D036I", "D043I", "D047I", "D050I", "D051I", "D053I", "D054I", _
                  "D065I", "D071I", "D072I", "D073I", "D074I", "D114I", "D115I", "D116I", "D122I", "D125I", "D131I", _
                  "D132I", "D134I", "D143I", "D145I", "D152I", "D155I", "D156I", "D162I", "D165I", "D172I", "D174I", _
                  "D205I", "D212I", "D223I", "D225I", "D226I", "D243I", "D244I", "D245I", "D246I", "D251I", "D252I", _
                  "D255I", "D261I", "D263I", "D265I", "D266I", "D271I", "D274I", "D306I", "D311I", "D315I", "D325I", _
                  "D331I", "D332I", "D343I", "D346I", "D351I", "D356I", "D364I", "D365I", "D371I", "D411I", "D412I", _
                  "D413I", "D423I", "D431I", "D432I", "D445I", "D446I", "D452I", "D454I", "D455I", "D462I", "D464I", _
                  "D465I", "D466I", "D503I", "D506I", "D516I", "D523I", "D526I", "D532I", "D546I", "D565I", "D606I", _
                  "D612I", "D624I", "D627I", "D631I", "D632I", "D645I", "D654I", "D662I", "D664I", "D703I", "D712I", _
                  "D723I", "D731I", "D732I", "D734I", "D743I", "D754I"})
                End If

            ' Same rule again, with the off label in its traditional form.
            Case "zh-CHT"
                If comboBoxItems0.Count <> 0 Then
                    ' "關" replaces the previous off label at index 0, and nothing else in the
                    ' column changes text.
                    Column亚音频解码.Items.AddRange(New Object() {"關"})
                Else
                    ' Same 265 entries as the other two full lists, with "關" at index 0.
                    Column亚音频解码.Items.AddRange(New Object() {"關", "67.0", "69.3", "71.9", "74.4", "77.0", "79.7", "82.5", "85.4", "88.5", "91.5", "94.8", "97.4", "100.0", "103.5", "107.2", "110.9", "114.8", "118.8", "123.0", "127.3", "131.8", "136.5", "141.3", "146.2", "151.4", "156.7", "159.8", "162.2", "165.5", "167.9", "171.3", "173.8", "177.3", "179.9", "183.5", "186.2", "189.9", "192.8", "196.6", "199.5", "203.5", "206.5", "210.7", "218.1", "225.7", "229.1", "233.6", "241.8", "250.3", "254.1", _
                  "D017N", "D023N", "D025N", "D026N", "D031N", "D032N", "D036N", "D043N", "D047N", "D050N", "D051N", _
                  "D053N", "D054N", "D065N", "D071N", "D072N", "D073N", "D074N", "D114N", "D115N", "D116N", "D122N", _
                  "D125N", "D131N", "D132N", "D134N", "D143N", "D145N", "D152N", "D155N", "D156N", "D162N", "D165N", _
                  "D172N", "D174N", "D205N", "D212N", "D223N", "D225N", "D226N", "D243N", "D244N", "D245N", "D246N", _
                  "D251N", "D252N", "D255N", "D261N", "D263N", "D265N", "D266N", "D271N", "D274N", "D306N", "D311N", _
                  "D315N", "D325N", "D331N", "D332N", "D343N", "D346N", "D351N", "D356N", "D364N", "D365N", _
                  "D371N", "D411N", "D412N", "D413N", "D423N", "D431N", "D432N", "D445N", "D446N", "D452N", "D454N", _
                  "D455N", "D462N", "D464N", "D465N", "D466N", "D503N", "D506N", "D516N", "D523N", "D526N", "D532N", _
                  "D546N", "D565N", "D606N", "D612N", "D624N", "D627N", "D631N", "D632N", "D645N", "D654N", "D662N", _
                  "D664N", "D703N", "D712N", "D723N", "D731N", "D732N", "D734N", "D743N", "D754N", "D017I", "D023I", _
                  "D025I", "D026I", "D031I", "D032I", "D036I", "D043I", "D047I", "D050I", "D051I", "D053I", "D054I", _
                  "D065I", "D071I", "D072I", "D073I", "D074I", "D114I", "D115I", "D116I", "D122I", "D125I", "D131I", _
                  "D132I", "D134I", "D143I", "D145I", "D152I", "D155I", "D156I", "D162I", "D165I", "D172I", "D174I", _
                  "D205I", "D212I", "D223I", "D225I", "D226I", "D243I", "D244I", "D245I", "D246I", "D251I", "D252I", _
                  "D255I", "D261I", "D263I", "D265I", "D266I", "D271I", "D274I", "D306I", "D311I", "D315I", "D325I", _
                  "D331I", "D332I", "D343I", "D346I", "D351I", "D356I", "D364I", "D365I", "D371I", "D411I", "D412I", _
                  "D413I", "D423I", "D431I", "D432I", "D445I", "D446I", "D452I", "D454I", "D455I", "D462I", "D464I", _
                  "D465I", "D466I", "D503I", "D506I", "D516I", "D523I", "D526I", "D532I", "D546I", "D565I", "D606I", _
                  "D612I", "D624I", "D627I", "D631I", "D632I", "D645I", "D654I", "D662I", "D664I", "D703I", "D712I", _
                  "D723I", "D731I", "D732I", "D734I", "D743I", "D754I"})
                End If

            ' An unrecognized culture name adds nothing here. If the snapshot held items, the copy
            ' loop below still puts back items 2 onward with no off label, so each entry moves
            ' down one index. Example: a snapshot of {"OFF", "67.0", "69.3"} leaves {"67.0",
            ' "69.3"}, with "67.0" now at index 0. An empty snapshot leaves the column empty.
            Case Else
        End Select
        ' Copies snapshot items 2 through Count back after the new off label, dropping the
        ' previous one. Example: a snapshot of {"OFF", "67.0", "69.3"} has Count 3, so i runs from
        ' 1 to 2 and adds Item(2) and Item(3). After a switch to zh-CHS the column holds {"关",
        ' "67.0", "69.3"}. With a single item in the snapshot the loop does not run.
        If comboBoxItems0.Count() <> 0 Then
            ' Adds one item per AddRange call, so a 265-entry snapshot takes 264 calls. The
            ' snapshot's first item is always skipped. In the three recognized cultures, the
            ' branch above has already put the new off label at index 0.
            For i = 1 To comboBoxItems0.Count - 1
                ' For i = 1 this reads Item(2), which held the column's index 1, so that entry
                ' lands back at index 1 after the new off label.
                Column亚音频解码.Items.AddRange(New Object() {comboBoxItems0.Item(i + 1)})
            Next
        End If

        ' The encode column follows the same rule as the decode column. Existing entries are kept
        ' and only the first is rewritten; an empty column gets the full list.
        resources.ApplyResources(Column亚音频编码, "Column亚音频编码")
        ' Reuses the same Collection, emptied first so it holds only this column's items.
        comboBoxItems0.Clear()
        ' Because the Collection was just cleared, Count here reflects only the encode column, and
        ' 0 means that column had no items.
        For i = 0 To Column亚音频编码.Items.Count - 1
            comboBoxItems0.Add(Column亚音频编码.Items(i), Nothing, Nothing, Nothing)
        Next
        ' Emptied before the branch below, so each path rebuilds the list from nothing.
        Column亚音频编码.Items.Clear()
        ' Decided by the encode column's own snapshot, not the decode column's. In the same call,
        ' one column can take the full-list path while the other takes the short path.
        If comboBoxItems0.Count <> 0 Then
            ' Each branch writes only the off label at index 0. The loop after End Select restores
            ' the rest.
            Select Case publicva.Language
                Case "zh-CHS"
                    Column亚音频编码.Items.AddRange(New Object() {"关"})

                ' "OFF" here matches the off label the decode column gets in English.
                Case "en"
                    Column亚音频编码.Items.AddRange(New Object() {"OFF"})

                ' The traditional form, as in the decode column's zh-CHT branch.
                Case "zh-CHT"
                    Column亚音频编码.Items.AddRange(New Object() {"關"})

                ' Nothing is added here, so the entries copied below start at index 0, one place
                ' lower than before. This is the same shift as in the decode column.
                Case Else

            End Select
            ' Same copy as for the decode column: snapshot Item(2) onward, skipping the previous
            ' off label.
            For i = 1 To comboBoxItems0.Count - 1
                ' Appends snapshot items 2 onward in their old order. With "关" at index 0 and a
                ' full snapshot, "67.0" returns to index 1 and "D754I" to index 264.
                Column亚音频编码.Items.AddRange(New Object() {comboBoxItems0.Item(i + 1)})
            Next
        Else
            ' Reached only when the encode column had no items before this call. Each recognized
            ' culture then loads the full 265-entry list.
            Select Case publicva.Language
                ' Entry order and indexes match the decode column's full list, so an index means
                ' the same tone entry in both columns.
                Case "zh-CHS"
                    ' This full list repeats the decode column's lists. A change to the tone or
                    ' code set has to be made in all six copies.
                    Column亚音频编码.Items.AddRange(New Object() {"关", "67.0", "69.3", "71.9", "74.4", "77.0", "79.7", "82.5", "85.4", "88.5", "91.5", "94.8", "97.4", "100.0", "103.5", "107.2", "110.9", "114.8", "118.8", "123.0", "127.3", "131.8", "136.5", "141.3", "146.2", "151.4", "156.7", "159.8", "162.2", "165.5", "167.9", "171.3", "173.8", "177.3", "179.9", "183.5", "186.2", "189.9", "192.8", "196.6", "199.5", "203.5", "206.5", "210.7", "218.1", "225.7", "229.1", "233.6", "241.8", "250.3", "254.1", _
                      "D017N", "D023N", "D025N", "D026N", "D031N", "D032N", "D036N", "D043N", "D047N", "D050N", "D051N", _
                      "D053N", "D054N", "D065N", "D071N", "D072N", "D073N", "D074N", "D114N", "D115N", "D116N", "D122N", _
                      "D125N", "D131N", "D132N", "D134N", "D143N", "D145N", "D152N", "D155N", "D156N", "D162N", "D165N", _
                      "D172N", "D174N", "D205N", "D212N", "D223N", "D225N", "D226N", "D243N", "D244N", "D245N", "D246N", _
                      "D251N", "D252N", "D255N", "D261N", "D263N", "D265N", "D266N", "D271N", "D274N", "D306N", "D311N", _
                      "D315N", "D325N", "D331N", "D332N", "D343N", "D346N", "D351N", "D356N", "D364N", "D365N", _
                      "D371N", "D411N", "D412N", "D413N", "D423N", "D431N", "D432N", "D445N", "D446N", "D452N", "D454N", _
                      "D455N", "D462N", "D464N", "D465N", "D466N", "D503N", "D506N", "D516N", "D523N", "D526N", "D532N", _
                      "D546N", "D565N", "D606N", "D612N", "D624N", "D627N", "D631N", "D632N", "D645N", "D654N", "D662N", _
                      "D664N", "D703N", "D712N", "D723N", "D731N", "D732N", "D734N", "D743N", "D754N", "D017I", "D023I", _
                      "D025I", "D026I", "D031I", "D032I", "D036I", "D043I", "D047I", "D050I", "D051I", "D053I", "D054I", _
                      "D065I", "D071I", "D072I", "D073I", "D074I", "D114I", "D115I", "D116I", "D122I", "D125I", "D131I", _
                      "D132I", "D134I", "D143I", "D145I", "D152I", "D155I", "D156I", "D162I", "D165I", "D172I", "D174I", _
                      "D205I", "D212I", "D223I", "D225I", "D226I", "D243I", "D244I", "D245I", "D246I", "D251I", "D252I", _
                      "D255I", "D261I", "D263I", "D265I", "D266I", "D271I", "D274I", "D306I", "D311I", "D315I", "D325I", _
                      "D331I", "D332I", "D343I", "D346I", "D351I", "D356I", "D364I", "D365I", "D371I", "D411I", "D412I", _
                      "D413I", "D423I", "D431I", "D432I", "D445I", "D446I", "D452I", "D454I", "D455I", "D462I", "D464I", _
                      "D465I", "D466I", "D503I", "D506I", "D516I", "D523I", "D526I", "D532I", "D546I", "D565I", "D606I", _
                      "D612I", "D624I", "D627I", "D631I", "D632I", "D645I", "D654I", "D662I", "D664I", "D703I", "D712I", _
                      "D723I", "D731I", "D732I", "D734I", "D743I", "D754I"})

                ' Same 265 entries as the zh-CHS branch, with "OFF" at index 0.
                Case "en"
                    Column亚音频编码.Items.AddRange(New Object() {"OFF", "67.0", "69.3", "71.9", "74.4", "77.0", "79.7", "82.5", "85.4", "88.5", "91.5", "94.8", "97.4", "100.0", "103.5", "107.2", "110.9", "114.8", "118.8", "123.0", "127.3", "131.8", "136.5", "141.3", "146.2", "151.4", "156.7", "159.8", "162.2", "165.5", "167.9", "171.3", "173.8", "177.3", "179.9", "183.5", "186.2", "189.9", "192.8", "196.6", "199.5", "203.5", "206.5", "210.7", "218.1", "225.7", "229.1", "233.6", "241.8", "250.3", "254.1", _
                      "D017N", "D023N", "D025N", "D026N", "D031N", "D032N", "D036N", "D043N", "D047N", "D050N", "D051N", _
                      "D053N", "D054N", "D065N", "D071N", "D072N", "D073N", "D074N", "D114N", "D115N", "D116N", "D122N", _
                      "D125N", "D131N", "D132N", "D134N", "D143N", "D145N", "D152N", "D155N", "D156N", "D162N", "D165N", _
                      "D172N", "D174N", "D205N", "D212N", "D223N", "D225N", "D226N", "D243N", "D244N", "D245N", "D246N", _
                      "D251N", "D252N", "D255N", "D261N", "D263N", "D265N", "D266N", "D271N", "D274N", "D306N", "D311N", _
                      "D315N", "D325N", "D331N", "D332N", "D343N", "D346N", "D351N", "D356N", "D364N", "D365N", _
                      "D371N", "D411N", "D412N", "D413N", "D423N", "D431N", "D432N", "D445N", "D446N", "D452N", "D454N", _
                      "D455N", "D462N", "D464N", "D465N", "D466N", "D503N", "D506N", "D516N", "D523N", "D526N", "D532N", _
                      "D546N", "D565N", "D606N", "D612N", "D624N", "D627N", "D631N", "D632N", "D645N", "D654N", "D662N", _
                      "D664N", "D703N", "D712N", "D723N", "D731N", "D732N", "D734N", "D743N", "D754N", "D017I", "D023I", _
                      "D025I", "D026I", "D031I", "D032I", "D036I", "D043I", "D047I", "D050I", "D051I", "D053I", "D054I", _
                      "D065I", "D071I", "D072I", "D073I", "D074I", "D114I", "D115I", "D116I", "D122I", "D125I", "D131I", _
                      "D132I", "D134I", "D143I", "D145I", "D152I", "D155I", "D156I", "D162I", "D165I", "D172I", "D174I", _
                      "D205I", "D212I", "D223I", "D225I", "D226I", "D243I", "D244I", "D245I", "D246I", "D251I", "D252I", _
                      "D255I", "D261I", "D263I", "D265I", "D266I", "D271I", "D274I", "D306I", "D311I", "D315I", "D325I", _
                      "D331I", "D332I", "D343I", "D346I", "D351I", "D356I", "D364I", "D365I", "D371I", "D411I", "D412I", _
                      "D413I", "D423I", "D431I", "D432I", "D445I", "D446I", "D452I", "D454I", "D455I", "D462I", "D464I", _
                      "D465I", "D466I", "D503I", "D506I", "D516I", "D523I", "D526I", "D532I", "D546I", "D565I", "D606I", _
                      "D612I", "D624I", "D627I", "D631I", "D632I", "D645I", "D654I", "D662I", "D664I", "D703I", "D712I", _
                      "D723I", "D731I", "D732I", "D734I", "D743I", "D754I"})

                ' Same 265 entries, with "關" at index 0.
                Case "zh-CHT"
                    Column亚音频编码.Items.AddRange(New Object() {"關", "67.0", "69.3", "71.9", "74.4", "77.0", "79.7", "82.5", "85.4", "88.5", "91.5", "94.8", "97.4", "100.0", "103.5", "107.2", "110.9", "114.8", "118.8", "123.0", "127.3", "131.8", "136.5", "141.3", "146.2", "151.4", "156.7", "159.8", "162.2", "165.5", "167.9", "171.3", "173.8", "177.3", "179.9", "183.5", "186.2", "189.9", "192.8", "196.6", "199.5", "203.5", "206.5", "210.7", "218.1", "225.7", "229.1", "233.6", "241.8", "250.3", "254.1", _
                      "D017N", "D023N", "D025N", "D026N", "D031N", "D032N", "D036N", "D043N", "D047N", "D050N", "D051N", _
                      "D053N", "D054N", "D065N", "D071N", "D072N", "D073N", "D074N", "D114N", "D115N", "D116N", "D122N", _
                      "D125N", "D131N", "D132N", "D134N", "D143N", "D145N", "D152N", "D155N", "D156N", "D162N", "D165N", _
                      "D172N", "D174N", "D205N", "D212N", "D223N", "D225N", "D226N", "D243N", "D244N", "D245N", "D246N", _
                      "D251N", "D252N", "D255N", "D261N", "D263N", "D265N", "D266N", "D271N", "D274N", "D306N", "D311N", _
                      "D315N", "D325N", "D331N", "D332N", "D343N", "D346N", "D351N", "D356N", "D364N", "D365N", _
                      "D371N", "D411N", "D412N", "D413N", "D423N", "D431N", "D432N", "D445N", "D446N", "D452N", "D454N", _
                      "D455N", "D462N", "D464N", "D465N", "D466N", "D503N", "D506N", "D516N", "D523N", "D526N", "D532N", _
                      "D546N", "D565N", "D606N", "D612N", "D624N", "D627N", "D631N", "D632N", "D645N", "D654N", "D662N", _
                      "D664N", "D703N", "D712N", "D723N", "D731N", "D732N", "D734N", "D743N", "D754N", "D017I", "D023I", _
                      "D025I", "D026I", "D031I", "D032I", "D036I", "D043I", "D047I", "D050I", "D051I", "D053I", "D054I", _
                      "D065I", "D071I", "D072I", "D073I", "D074I", "D114I", "D115I", "D116I", "D122I", "D125I", "D131I", _
                      "D132I", "D134I", "D143I", "D145I", "D152I", "D155I", "D156I", "D162I", "D165I", "D172I", "D174I", _
                      "D205I", "D212I", "D223I", "D225I", "D226I", "D243I", "D244I", "D245I", "D246I", "D251I", "D252I", _
                      "D255I", "D261I", "D263I", "D265I", "D266I", "D271I", "D274I", "D306I", "D311I", "D315I", "D325I", _
                      "D331I", "D332I", "D343I", "D346I", "D351I", "D356I", "D364I", "D365I", "D371I", "D411I", "D412I", _
                      "D413I", "D423I", "D431I", "D432I", "D445I", "D446I", "D452I", "D454I", "D455I", "D462I", "D464I", _
                      "D465I", "D466I", "D503I", "D506I", "D516I", "D523I", "D526I", "D532I", "D546I", "D565I", "D606I", _
                      "D612I", "D624I", "D627I", "D631I", "D632I", "D645I", "D654I", "D662I", "D664I", "D703I", "D712I", _
                      "D723I", "D731I", "D732I", "D734I", "D743I", "D754I"})

                ' For an unrecognized culture name the column stays empty. Nothing was carried
                ' over and nothing is added.
                Case Else

            End Select

        End If


        ' Reapplies the channel column's localized properties. Its items are set in code on the
        ' next lines.
        resources.ApplyResources(Column信道, "Column信道")
        ' The channel column's items are the same in every language. It is still cleared and
        ' refilled so it ends up with exactly this list, whose first entry is a single space.
        Column信道.Items.Clear()
        ' Fourteen entries. Index 0 is the single space, "01" to "08" are indexes 1 to 8, and "1a"
        ' to "5a" are indexes 9 to 13. Example: "3a" is index 11.
        Column信道.Items.AddRange(New Object() {" ", "01", "02", "03", "04", "05", "06", "07", "08", "1a", "2a", "3a", "4a", "5a"})

        ' Column properties are reapplied first, as for the other columns.
        resources.ApplyResources(Column信令, "Column信令")
        ' Cleared on every call, so for an unrecognized culture the column is left with no items.
        Column信令.Items.Clear()
        ' Unlike the two tone columns, this list is always rebuilt in full, so no earlier items
        ' are kept. The branches differ in their first entry, the off label.
        Select Case publicva.Language
            Case "zh-CHS"
                Column信令.Items.AddRange(New Object() {"关", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "69.3", "159.8", "165.5", "171.3", _
                            "177.3", "183.5", "189.9", "196.6", "199.5", "206.5", "229.1", "254.1", "D023N", "D025N", _
                            "D026N", "D031N", "D032N", "D036N", "D043N", "D047N", "D050N", "D051N", "D053N", "D054N", _
                            "D065N", "D071N", "D072N", "D073N", "D074N", "D114N", "D115N", "D116N", "D122N", "D125N", _
                            "D131N", "D132N", "D134N", "D143N", "D145N", "D152N", "D155N", "D156N", "D162N", "D165N", _
                            "D172N", "D174N", "D205N", "D212N", "D223N", "D225N", "D226N", "D243N", "D244N", "D245N", _
                            "D246N", "D251N", "D252N", "D255N", "D261N", "D263N", "D265N", "D266N", "D271N", _
                            "D274N", "D306N", "D311N", "D315N", "D325N", "D331N", "D332N", "D343N", "D346N", "D351N", _
                            "D356N", "D364N", "D365N", "D371N", "D411N", "D412N", "D413N", "D423N", "D431N", "D432N", _
                            "D445N", "D446N", "D452N", "D454N", "D455N", "D462N", "D464N", "D465N", "D466N", "D503N", _
                            "D506N", "D516N", "D523N", "D526N", "D532N", "D546N", "D565N", "D606N", "D612N", "D624N", _
                            "D627N", "D631N", "D632N", "D645N", "D654N", "D662N", "D664N", "D703N", "D712N", "D723N", _
                            "D731N", "D732N", "D734N", "D743N", "D754N", "D023I", "D025I", "D026I", "D031I", "D032I", _
                            "D036I", "D043I", "D047I", "D050I", "D051I", "D053I", "D054I", "D065I", "D071I", "D072I", _
                            "D073I", "D074I", "D114I", "D115I", "D116I", "D122I", "D125I", "D131I", "D132I", "D134I", _
                            "D143I", "D145I", "D152I", "D155I", "D156I", "D162I", "D165I", "D172I", "D174I", "D205I", _
                            "D212I", "D223I", "D225I", "D226I", "D243I", "D244I", "D245I", "D246I", "D251I", "D252I", _
                            "D255I", "D261I", "D263I", "D265I", "D266I", "D271I", "D274I", "D306I", "D311I", "D315I", _
                            "D325I", "D331I", "D332I", "D343I", "D346I", "D351I", "D356I", "D364I", "D365I", "D371I", _
                            "D411I", "D412I", "D413I", "D423I", "D431I", "D432I", "D445I", "D446I", "D452I", "D454I", _
                            "D455I", "D462I", "D464I", "D465I", "D466I", "D503I", "D506I", "D516I", "D523I", "D526I", _
                            "D532I", "D546I", "D565I", "D606I", "D612I", "D624I", "D627I", "D631I", "D632I", "D645I", _
                            "D654I", "D662I", "D664I", "D703I", "D712I", "D723I", "D731I", "D732I", "D734I", "D743I", _
                            "D754I"})
            ' Same list as the zh-CHS branch, with "OFF" at index 0.
            Case "en"
                Column信令.Items.AddRange(New Object() {"OFF", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "69.3", "159.8", "165.5", "171.3", _
                            "177.3", "183.5", "189.9", "196.6", "199.5", "206.5", "229.1", "254.1", "D023N", "D025N", _
                            "D026N", "D031N", "D032N", "D036N", "D043N", "D047N", "D050N", "D051N", "D053N", "D054N", _
                            "D065N", "D071N", "D072N", "D073N", "D074N", "D114N", "D115N", "D116N", "D122N", "D125N", _
                            "D131N", "D132N", "D134N", "D143N", "D145N", "D152N", "D155N", "D156N", "D162N", "D165N", _
                            "D172N", "D174N", "D205N", "D212N", "D223N", "D225N", "D226N", "D243N", "D244N", "D245N", _
                            "D246N", "D251N", "D252N", "D255N", "D261N", "D263N", "D265N", "D266N", "D271N", _
                            "D274N", "D306N", "D311N", "D315N", "D325N", "D331N", "D332N", "D343N", "D346N", "D351N", _
                            "D356N", "D364N", "D365N", "D371N", "D411N", "D412N", "D413N", "D423N", "D431N", "D432N", _
                            "D445N", "D446N", "D452N", "D454N", "D455N", "D462N", "D464N", "D465N", "D466N", "D503N", _
                            "D506N", "D516N", "D523N", "D526N", "D532N", "D546N", "D565N", "D606N", "D612N", "D624N", _
                            "D627N", "D631N", "D632N", "D645N", "D654N", "D662N", "D664N", "D703N", "D712N", "D723N", _
                            "D731N", "D732N", "D734N", "D743N", "D754N", "D023I", "D025I", "D026I", "D031I", "D032I", _
                            "D036I", "D043I", "D047I", "D050I", "D051I", "D053I", "D054I", "D065I", "D071I", "D072I", _
                            "D073I", "D074I", "D114I", "D115I", "D116I", "D122I", "D125I", "D131I", "D132I", "D134I", _
                            "D143I", "D145I", "D152I", "D155I", "D156I", "D162I", "D165I", "D172I", "D174I", "D205I", _
                            "D212I", "D223I", "D225I", "D226I", "D243I", "D244I", "D245I", "D246I", "D251I", "D252I", _
                            "D255I", "D261I", "D263I", "D265I", "D266I", "D271I", "D274I", "D306I", "D311I", "D315I", _
                            "D325I", "D331I", "D332I", "D343I", "D346I", "D351I", "D356I", "D364I", "D365I", "D371I", _
                            "D411I", "D412I", "D413I", "D423I", "D431I", "D432I", "D445I", "D446I", "D452I", "D454I", _
                            "D455I", "D462I", "D464I", "D465I", "D466I", "D503I", "D506I", "D516I", "D523I", "D526I", _
                            "D532I", "D546I", "D565I", "D606I", "D612I", "D624I", "D627I", "D631I", "D632I", "D645I", _
                            "D654I", "D662I", "D664I", "D703I", "D712I", "D723I", "D731I", "D732I", "D734I", "D743I", _
                            "D754I"})
            ' Same list again, with "關" at index 0.
            Case "zh-CHT"
                Column信令.Items.AddRange(New Object() {"關", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "69.3", "159.8", "165.5", "171.3", _
                            "177.3", "183.5", "189.9", "196.6", "199.5", "206.5", "229.1", "254.1", "D023N", "D025N", _
                            "D026N", "D031N", "D032N", "D036N", "D043N", "D047N", "D050N", "D051N", "D053N", "D054N", _
                            "D065N", "D071N", "D072N", "D073N", "D074N", "D114N", "D115N", "D116N", "D122N", "D125N", _
                            "D131N", "D132N", "D134N", "D143N", "D145N", "D152N", "D155N", "D156N", "D162N", "D165N", _
                            "D172N", "D174N", "D205N", "D212N", "D223N", "D225N", "D226N", "D243N", "D244N", "D245N", _
                            "D246N", "D251N", "D252N", "D255N", "D261N", "D263N", "D265N", "D266N", "D271N", _
                            "D274N", "D306N", "D311N", "D315N", "D325N", "D331N", "D332N", "D343N", "D346N", "D351N", _
                            "D356N", "D364N", "D365N", "D371N", "D411N", "D412N", "D413N", "D423N", "D431N", "D432N", _
                            "D445N", "D446N", "D452N", "D454N", "D455N", "D462N", "D464N", "D465N", "D466N", "D503N", _
                            "D506N", "D516N", "D523N", "D526N", "D532N", "D546N", "D565N", "D606N", "D612N", "D624N", _
                            "D627N", "D631N", "D632N", "D645N", "D654N", "D662N", "D664N", "D703N", "D712N", "D723N", _
                            "D731N", "D732N", "D734N", "D743N", "D754N", "D023I", "D025I", "D026I", "D031I", "D032I", _
                            "D036I", "D043I", "D047I", "D050I", "D051I", "D053I", "D054I", "D065I", "D071I", "D072I", _
                            "D073I", "D074I", "D114I", "D115I", "D116I", "D122I", "D125I", "D131I", "D132I", "D134I", _
                            "D143I", "D145I", "D152I", "D155I", "D156I", "D162I", "D165I", "D172I", "D174I", "D205I", _
                            "D212I", "D223I", "D225I", "D226I", "D243I", "D244I", "D245I", "D246I", "D251I", "D252I", _
                            "D255I", "D261I", "D263I", "D265I", "D266I", "D271I", "D274I", "D306I", "D311I", "D315I", _
                            "D325I", "D331I", "D332I", "D343I", "D346I", "D351I", "D356I", "D364I", "D365I", "D371I", _
                            "D411I", "D412I", "D413I", "D423I", "D431I", "D432I", "D445I", "D446I", "D452I", "D454I", _
                            "D455I", "D462I", "D464I", "D465I", "D466I", "D503I", "D506I", "D516I", "D523I", "D526I", _
                            "D532I", "D546I", "D565I", "D606I", "D612I", "D624I", "D627I", "D631I", "D632I", "D645I", _
                            "D654I", "D662I", "D664I", "D703I", "D712I", "D723I", "D731I", "D732I", "D734I", "D743I", _
                            "D754I"})
            ' Adds no items for an unrecognized culture name.
            Case Else
        End Select
        ' From here on, each column's branches list the same choices in the same order. An item's
        ' position therefore means the same setting in every language. Keep the order in step
        ' across all three branches when editing one.
        resources.ApplyResources(Column宽窄带, "Column宽窄带")
        ' Cleared on every call. The two entries below replace whatever the column held.
        Column宽窄带.Items.Clear()
        Select Case publicva.Language
            Case "zh-CHS"
                ' Narrow is index 0 and wide is index 1.
                Column宽窄带.Items.AddRange(New Object() {"窄带", "宽带"})

            Case "en"
                ' Same order in English: "Narrow" at 0, "Wide" at 1.
                Column宽窄带.Items.AddRange(New Object() {"Narrow", "Wide"})

            Case "zh-CHT"
                ' The traditional forms, in the same order.
                Column宽窄带.Items.AddRange(New Object() {"窄帶", "寬帶"})
            Case Else

        End Select

        resources.ApplyResources(Column繁忙禁发, "Column繁忙禁发")
        ' Cleared on every call, as for the other fixed lists.
        Column繁忙禁发.Items.Clear()
        Select Case publicva.Language
            Case "zh-CHS"
                ' Three entries: off at index 0, then the 信令 and 载波 choices at indexes 1 and 2.
                ' The en branch labels these "QT/DQT" and "Carrier".
                Column繁忙禁发.Items.AddRange(New Object() {"关闭", "信令", "载波"})
            Case "en"
                Column繁忙禁发.Items.AddRange(New Object() {"OFF", "QT/DQT", "Carrier"})
            Case "zh-CHT"
                ' These are the same characters as in the zh-CHS branch, so the dropdown reads
                ' identically in both Chinese cultures.
                Column繁忙禁发.Items.AddRange(New Object() {"关闭", "信令", "载波"})
            Case Else
        End Select

        resources.ApplyResources(Column扫描添加, "Column扫描添加")
        ' Delete is index 0 and add is index 1 in every branch.
        Column扫描添加.Items.Clear()
        Select Case publicva.Language
            Case "zh-CHS"
                Column扫描添加.Items.AddRange(New Object() {"删除", "添加"})
            Case "en"
                Column扫描添加.Items.AddRange(New Object() {"Del", "Add"})
            Case "zh-CHT"
                ' Only the first entry differs from the zh-CHS branch; "添加" is the same in both.
                Column扫描添加.Items.AddRange(New Object() {"刪除", "添加"})
            Case Else
        End Select

        resources.ApplyResources(Column发射功率, "Column发射功率")
        ' Cleared on every call before the three-level list is added.
        Column发射功率.Items.Clear()
        Select Case publicva.Language
            Case "zh-CHS"
                ' The order is Low, High, Middle, not sorted by level, and it is the same in all
                ' three languages.
                Column发射功率.Items.AddRange(New Object() {"低", "高", "中"})

            Case "en"
                ' Low is index 0, High is index 1 and Middle is index 2, as in the Chinese
                ' branches. Sorting this list would move High and Middle to other indexes.
                Column发射功率.Items.AddRange(New Object() {"Low", "High", "Middle"})

            Case "zh-CHT"
                ' The same characters as the zh-CHS branch.
                Column发射功率.Items.AddRange(New Object() {"低", "高", "中"})

            Case Else
        End Select

        ' Reapplies the DTMF column's localized properties; the line continuation only splits the
        ' call.
        resources.ApplyResources( _
        ColumnDTMF, "ColumnDTMF")
        ' Cleared on every call.
        ColumnDTMF.Items.Clear()
        Select Case publicva.Language
            Case "zh-CHS"
                ' Off is index 0 and on is index 1 in every language.
                ColumnDTMF.Items.AddRange(New Object() {"关闭", "开启"})

            Case "en"
                ColumnDTMF.Items.AddRange(New Object() {"OFF", "ON"})

            Case "zh-CHT"
                ' The traditional forms of the zh-CHS texts.
                ColumnDTMF.Items.AddRange(New Object() {"關閉", "開啟"})

            Case Else
        End Select

        resources.ApplyResources(Column静噪模式, "Column静噪模式")
        ' Cleared on every call, so Case Else leaves it empty.
        Column静噪模式.Items.Clear()
        Select Case publicva.Language
            Case "zh-CHS"
                ' Five modes, in the same order in every language: carrier, DTMF, tone, both,
                ' either.
                Column静噪模式.Items.AddRange(New Object() {"载波", "DTMF", "亚音频", "DTMF与亚音频", "DTMF或亚音频"})

            Case "en"
                ' Index 2 is the tone mode, labeled "CTC/DCS" here and 亚音频 in Chinese. Indexes 3
                ' and 4 differ only in AND versus OR.
                Column静噪模式.Items.AddRange(New Object() {"Carrier", "DTMF", "CTC/DCS", "DTMF AND CTC/DCS", "DTMF OR CTC/DCS"})

            Case "zh-CHT"
                ' The traditional forms, at the same five indexes.
                Column静噪模式.Items.AddRange(New Object() {"載波", "DTMF", "亞音頻", "DTMF與亞音頻", "DTMF或亞音頻"})

            Case Else

        End Select

        ' The grid's top-left header cell is labeled in code for each language. Case Else leaves
        ' whatever text it already had.
        Select Case publicva.Language
            ' Only DataGridView1's corner cell is set. DataGridView2, which the click handlers
            ' also commit before switching, gets no corner text here.
            Case "zh-CHS"
                DataGridView1.TopLeftHeaderCell.Value = "信道"
            Case "en"
                ' "CH" labels the column of row headers in English.
                DataGridView1.TopLeftHeaderCell.Value = "CH"
            Case "zh-CHT"
                DataGridView1.TopLeftHeaderCell.Value = "信道"
            Case Else
        End Select


        ' Each dialog's strings are stored under its own type's resources, so a new manager is
        ' made for each type. Reading "$this" from Form1's manager would apply Form1's values
        ' instead.
        resources = New System.ComponentModel.ComponentResourceManager(GetType(读频提示框))
        ' The name stands both for the dialog's type, in the manager above, and for the dialog
        ' object being updated. "$this" supplies its caption and other form-level values.
        resources.ApplyResources(读频提示框, "$this")
        ' Walks the dialog's child controls with the same recursive pass used for Form1 above.
        ApplyResource(读频提示框, resources)

        resources = New System.ComponentModel.ComponentResourceManager(GetType(写频提示框))
        ' The write dialog gets the same three steps: its own manager, its form-level values, then
        ' its children.
        resources.ApplyResources(写频提示框, "$this")
        ApplyResource(写频提示框, resources)

        resources = New System.ComponentModel.ComponentResourceManager(GetType(AboutBox关于))
        ' The about box is handled the same way. Its product label is then overwritten below.
        resources.ApplyResources(AboutBox关于, "$this")
        ApplyResource(AboutBox关于, resources)
        ' Assigned after the resource pass so the resources cannot overwrite the device type shown
        ' as the product name.
        AboutBox关于.LabelProductName.Text = publicva.Type

    End Sub

End Class
