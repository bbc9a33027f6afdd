''' <summary>Drag and drop: contacts onto the fields, label cells moved, fields onto the trash.</summary>
Public Class DragTests

    ''' <summary>
    ''' Wraps the payload in a DataObject. A DragEventArgs carries screen coordinates, so the client
    ''' point (x, y) on target is converted with PointToScreen. With no target the drop point is the
    ''' screen origin.
    ''' </summary>
    Private Shared Function Drop(data As Object, Optional target As Control = Nothing, Optional x As Integer = 0, Optional y As Integer = 0) As DragEventArgs
        Dim screen = If(target Is Nothing, Point.Empty, target.PointToScreen(New Point(x, y)))
        Return New DragEventArgs(New DataObject(data), 0, screen.X, screen.Y, DragDropEffects.All, DragDropEffects.Move)
    End Function

    Private Shared Function Press(x As Integer, y As Integer) As MouseEventArgs
        ' A single left-button press at client point (x, y), used to stand in for MouseDown on a
        ' drag source.
        Return New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)
    End Function

    ''' <summary>Starts the main window with one contact selected and a 2 x 2 label sheet.</summary>
    Private Shared Function Prepare(ByRef no As Integer) As frmMain
        Reset()
        no = AddContact("山田商店", mail:="yamada@example.com")
        ' The template file holds only plain text. It is registered as a ラベル type with 横列 2 and 縦行
        ' 2, which gives dgv用紙 the cells (0,0) to (1,1) that the tests use.
        Dim file = Path.Combine(Folder, "label.xls")
        IO.File.WriteAllText(file, "template")
        Execute("INSERT INTO T_住所録エクセルファイル (名称, エクセルファイル, 種類, 横列, 縦行, 無効) VALUES ('ラベル', @p0, 'ラベル', 2, 2, 0)", file)
        Dim main = StartMain()
        main.tp名簿.SelectedTab = main.tpマルチ印刷
        ' Clicking the label file row, with its CellClick handler raised after setting
        ' CurrentCell, is what loads the 2 x 2 sheet into dgv用紙.
        main.dgvラベル印刷用ファイル.CurrentCell = main.dgvラベル印刷用ファイル(1, 0)
        Raise(main, "dgvラベル印刷用ファイル_CellClick", main.dgvラベル印刷用ファイル, New DataGridViewCellEventArgs(1, 0))
        ' Makes the only contact the current row of the list.
        main.dgv住所一覧.CurrentCell = main.dgv住所一覧(2, 0)
        Return main
    End Function

    Private Shared Function CellCentre(main As frmMain, column As Integer, row As Integer) As Rectangle
        ' Returns the cell's whole display rectangle, not its centre. Callers add small offsets
        ' from X, Y or Right.
        Return main.dgv用紙.GetCellDisplayRectangle(column, row, False)
    End Function

    <Fact>
    Public Sub AContactDroppedOnEachFieldFillsItAndCountsItsUse()
        Run(Sub()
                Dim no As Integer
                Dim main = Prepare(no)
                ' The drag payload is the DataRow behind the list's first row, as a row dragged
                ' out of dgv住所一覧 would carry.
                Dim contact = CType(main.dgv住所一覧.DataSource, DataTable).Rows(0)
                Raise(main, "txt発送先_DragDrop", main.txt発送先, Drop(contact))
                Raise(main, "cmb差出人_DragDrop", main.cmb差出人, Drop(contact))
                Raise(main, "txtメール宛先_DragDrop", main.txtメール宛先, Drop(contact))
                Raise(main, "cmbメール送信者_DragDrop", main.cmbメール送信者, Drop(contact))
                Dim cell = CellCentre(main, 1, 0)
                ' The first drop lands 2 pixels right of cell (1,0), past the last column of the
                ' 2-column sheet. The second lands inside the cell.
                Raise(main, "dgv用紙_DragDrop", main.dgv用紙, Drop(contact, main.dgv用紙, cell.Right + 2, cell.Y + 5))
                Raise(main, "dgv用紙_DragDrop", main.dgv用紙, Drop(contact, main.dgv用紙, cell.X + 5, cell.Y + 5))
                Assert.Equal(no & ": 山田商店", main.txt発送先.Text)
                Assert.Equal(no & ": 山田商店", main.cmb差出人.Text)
                ' Mail fields get the name with a leading space. They also fill the matching
                ' address box from the row's メール.
                Assert.Equal(" 山田商店", main.txtメール宛先.Text)
                Assert.Equal("yamada@example.com", main.txt宛先メールアドレス.Text)
                Assert.Equal(" 山田商店", main.cmbメール送信者.Text)
                Assert.Equal("yamada@example.com", main.txt送信者メールアドレス.Text)
                Assert.Equal(no & ": 山田商店", main.dgv用紙(1, 0).Value)
                ' Six drops were made, but the one beside the sheet filled nothing. The five that
                ' filled a field each added one to 優先度, giving 5.
                Assert.Equal(5, CInt(Query("SELECT 優先度 FROM T_住所録 WHERE No = @p0", no).Rows(0)(0)))
                main.rb使用頻度.Checked = True
                main.btn検索.PerformClick()
                ' With rb使用頻度 chosen, 検索 still lists the contact, with its No in column 0 of the
                ' first row.
                Assert.Equal(no, CInt(main.dgv住所一覧(0, 0).Value))
            End Sub)
    End Sub

    <Fact>
    Public Sub ALabelCellDraggedToAnotherCellMovesThere()
        Run(Sub()
                Dim no As Integer
                Dim main = Prepare(no)
                main.dgv用紙(0, 0).Value = no & ": 山田商店"
                Dim source = CellCentre(main, 0, 0), target = CellCentre(main, 1, 1)
                ' MouseDown on cell (0,0) records it as the drag source before each drop.
                Raise(main, "dgv用紙_MouseDown", main.dgv用紙, Press(source.X + 5, source.Y + 5))
                Raise(main, "dgv用紙_DragDrop", main.dgv用紙, Drop(no & ": 山田商店", main.dgv用紙, target.Right + 2, target.Y + 5))
                ' A drop beside the target cell moves nothing, so the source keeps its value.
                Assert.Equal(no & ": 山田商店", main.dgv用紙(0, 0).Value)
                Raise(main, "dgv用紙_MouseDown", main.dgv用紙, Press(source.X + 5, source.Y + 5))
                Raise(main, "dgv用紙_DragDrop", main.dgv用紙, Drop(no & ": 山田商店", main.dgv用紙, target.X + 5, target.Y + 5))
                Assert.Equal(no & ": 山田商店", main.dgv用紙(1, 1).Value)
                ' A drop inside cell (1,1) moves the value there and sets the source cell to
                ' Nothing.
                Assert.Null(main.dgv用紙(0, 0).Value)
            End Sub)
    End Sub

    <Fact>
    Public Sub AMoveWithNoButtonPressedAfterAPressStartsNoDrag()
        Run(Sub()
                Dim no As Integer
                Dim main = Prepare(no)
                main.txt発送先.Text = no & ": 山田商店"
                Raise(main, "txt発送先_MouseDown", main.txt発送先, Press(2, 2))
                ' The move comes from a box without a window: a drag started there returns at once
                ' instead of waiting for the mouse, and empties mouseDownPoint.
                Raise(main, "txt発送先_MouseMove", New TextBox, New MouseEventArgs(MouseButtons.None, 0, 40, 20, 0))
                ' Reads frmMain's private mouseDownPoint by reflection.
                Dim pressed = CType(GetType(frmMain).GetField("mouseDownPoint", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(main), Point)
                ' The point set by MouseDown is still there, so a move with no button held started
                ' no drag.
                Assert.False(pressed.IsEmpty)
            End Sub)
    End Sub

    <Fact>
    Public Sub FieldsDroppedOnTheTrashAreCleared()
        Run(Sub()
                Dim no As Integer
                Dim main = Prepare(no)
                main.dgv用紙(1, 1).Value = no & ": 山田商店"
                main.txt発送先.Text = no & ": 山田商店"
                main.cmb差出人.Text = no & ": 山田商店"
                main.txtメール宛先.Text = " 山田商店"
                main.txt宛先メールアドレス.Text = "yamada@example.com"
                main.cmbメール送信者.Text = " 山田商店"
                main.txt送信者メールアドレス.Text = "yamada@example.com"
                Dim cell = CellCentre(main, 1, 1)
                ' Pressing on cell (1,1) marks it as the source of the next drop on the trash.
                Raise(main, "dgv用紙_MouseDown", main.dgv用紙, Press(cell.X + 5, cell.Y + 5))
                Raise(main, "lblゴミ箱_DragDrop", main.lblゴミ箱, Drop(no & ": 山田商店"))
                For Each source As Control In {main.txt発送先, main.cmb差出人, main.txtメール宛先, main.cmbメール送信者}
                    ' The handler name is built from the control's Name, so each control's Name
                    ' must match its handler prefix.
                    Raise(main, source.Name & "_MouseDown", source, Press(2, 2))
                    Raise(main, "lblゴミ箱_DragDrop", main.lblゴミ箱, Drop(source.Text))
                Next
                Assert.Null(main.dgv用紙(1, 1).Value)
                ' Six boxes are empty although only four were dropped. Dropping a mail name on the
                ' trash also clears its address box.
                Assert.Equal({"", "", "", "", "", ""}, {main.txt発送先.Text, main.cmb差出人.Text, main.txtメール宛先.Text, main.txt宛先メールアドレス.Text, main.cmbメール送信者.Text, main.txt送信者メールアドレス.Text})
            End Sub)
    End Sub
End Class
