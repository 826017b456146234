Imports System.Xml
Imports System.IO

Public Class Form5

    Private CurrentItem As New ListViewItem
    Private xmlDoc As XmlDocument
    ''' <summary>
    ''' Holds the model (Type) of the row as it was before the edit, so SaveXMLChanges can still
    ''' find the node when the Type column itself is the one being changed.
    ''' </summary>
    Private labelTemp As String = ""
    ''' <summary>
    ''' Holds the year of that row as it was before the edit; with the model it names one car.
    ''' </summary>
    Private yearTemp As String = ""
    Private Lbl1_Changed As Boolean = False
    Private _AddReg As Boolean = False
    Private _EditReg As Boolean = False
    Private _RemoveReg As Boolean = False
    Private loc_info_path As String
    Private verInfo As New propertyes
    ''' <summary>
    ''' Set by Escape in TextBox1_KeyPress and read, then reset, in TextBox1_LostFocus.
    ''' </summary>
    Private bCancelEdit As Boolean
    Private CurrentSB As ListViewItem.ListViewSubItem
    Private dialog_result As MsgBoxResult
    ''' <summary>
    ''' Header of the last sorted column; its Text carries a two-character suffix, " »" or " «",
    ''' which ColumnClick strips before marking another column.
    ''' </summary>
    Private m_SortingColumn As ColumnHeader
    Private can_save_info As Boolean
    Private lv_row_selected As Integer = 0
    Private str_car As New car_fields
    ''' <summary>
    ''' Filled by get_selected_fields; SaveXMLInfo and SaveXMLImage use its model and year to find
    ''' the node, so they act on the row that was selected last.
    ''' </summary>
    Private car As New car_fields


    Private Sub Form5_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        removeNewOnExit()

        If Form1.loadComboOnDataBaseChange = True Then
        End If
    End Sub

    Private Sub Form5_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed

        ListView1.Items.Clear()
        ' A double click on an empty area of the list leaves CurrentItem Nothing.
        If Not CurrentItem Is Nothing Then CurrentItem.SubItems.Clear()
        CurrentSB = Nothing
    End Sub

    'inicializa a form5
    Private Sub Form5_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim xmlWriter As XmlTextWriter

        TextBox1.Visible = False
        ListView1.LabelEdit = False

        Me.Text = propertyes.progTitle & " - " & propertyes.progVersion
        ListView1.GridLines = True
        ListView1.ShowItemToolTips = True
        ListView1.View = View.Details 'vista detalhada

        ListView1.Columns.Item(7).Width = 88


        xmlDoc = New XmlDocument   'cria o documento xml

        ' A new file gets an empty CarModel root, because Add_Car appends to DocumentElement and
        ' every query starts at /CarModel.
        If Not File.Exists(Form1.RootUserFolder & "\db.xml") Then   'verifica se existe um documento xml
            xmlWriter = New XmlTextWriter(Form1.RootUserFolder & "\db.xml", System.Text.Encoding.UTF8)
            xmlWriter.WriteStartDocument()
            xmlWriter.Formatting = Formatting.Indented
            xmlWriter.Indentation = 2

            xmlWriter.WriteStartElement("CarModel")
            xmlWriter.WriteEndElement()

            xmlWriter.Flush()
            xmlWriter.Close()
        End If

        'Adiciona um reistro
        If Me.DBaddItem = True Then
            ' Only the first true mode applies, in the order add, edit, remove; with none set the
            ' grid stays empty. Add_Car runs before LoadXMLDocument so the placeholder row shows
            ' up.
            Me.Text = Me.Text & "   Action Add Item"
            Add_Car()
            LoadXMLDocument()

        ElseIf Me.DBEditItem = True Then
            '//Esta modificando um item do banco de dados
            Me.Text = Me.Text & "   Action Edit Item"

            LoadXMLDocument()
        ElseIf Me.DBRemoveItem = True Then
            '//Esta removendo um item do banco de dados
            Me.Text = Me.Text & "   Action Remove Item"
            LoadXMLDocument()

        End If

    End Sub


    'Carrega o banco de dados a partir do xml
    Private Sub LoadXMLDocument()

        ' The whole grid is rebuilt from the file, which throws away any unsaved cell text.
        xmlDoc = New XmlDocument
        ListView1.Items.Clear()    'Esta linha impede que o banco de dados cresça infinitamente

        xmlDoc.Load(Form1.RootUserFolder & "\db.xml")

        For Each NODE As XmlNode In xmlDoc.SelectNodes("/CarModel/Car")

            ' Subitem 0 is the item's own text, left empty under the zero-width first column, so
            ' data starts at subitem 1. The edit and save code relies on indexes 1 to 8 matching
            ' the columns Car Model to Info.
            Dim LvIt As New ListViewItem

            ' Every child element must exist: SelectSingleNode returns Nothing for a missing one,
            ' and reading InnerText then throws.
            LvIt.SubItems.Add(NODE.SelectSingleNode("Type").InnerText) 'carro model
            LvIt.SubItems.Add(NODE.SelectSingleNode("KmFactor").InnerText) 'infKmFactor do carro de ruas
            LvIt.SubItems.Add(NODE.SelectSingleNode("Year").InnerText) 'ano de fabrica
            LvIt.SubItems.Add(NODE.SelectSingleNode("Manufact").InnerText) 'Nome do fabricante
            LvIt.SubItems.Add(NODE.SelectSingleNode("Dumy").InnerText) 'campo provisorio
            LvIt.SubItems.Add(NODE.SelectSingleNode("Weight").InnerText) 'peso do carro
            LvIt.SubItems.Add(NODE.SelectSingleNode("HP").InnerText) 'potencia do motor

            ' Once set, INFO holds a file path. Any value other than "no" or "0" is shown as
            ' "Yes", so the path never appears in the grid.
            If (NODE.SelectSingleNode("INFO").InnerText <> "no") And (NODE.SelectSingleNode("INFO").InnerText <> "0") Then
                LvIt.SubItems.Add("Yes") 'Carrega a informação do carro de corrida
            Else
                LvIt.SubItems.Add(NODE.SelectSingleNode("INFO").InnerText)
            End If

            ListView1.Items.Add(LvIt)
        Next

    End Sub

    'Calcula o fator de conversão
    Private Function calc_circ_Tire(ByVal width As Integer, ByVal Ratio As Integer, ByVal wheel As Integer) As Double
        calc_circ_Tire = (width * (Ratio / 100) * 2 + (wheel * 25.4)) * (0.0031415926535897932384626433832795)
    End Function

    'Salva as alterações no banco de dados.
    Private Sub SaveXMLChanges(ByVal carModel As String, ByVal carYear As String, ByVal ChangeProperty As String, ByVal ChangeValue As Object)


        ' Updates every Car whose Type and Year equal carModel and carYear.
        For Each NODE As XmlNode In xmlDoc.SelectNodes("/CarModel/Car")
            If (NODE.SelectSingleNode("Type").InnerText = carModel) And (NODE.SelectSingleNode("Year").InnerText = carYear) Then
                NODE.SelectSingleNode(ChangeProperty).InnerText = ChangeValue
            End If
        Next
        ' The file is written even when no node matched.
        xmlDoc.Save(Form1.RootUserFolder & "\db.xml")
    End Sub

    'Salva o arquivo de informações do carro
    Private Sub SaveXMLInfo()

        ' The file name is model and year joined, for example model "Golf" and year "1998" give
        ' info\Golf1998.eft. An existing file is overwritten, not appended.
        If (Not My.Computer.FileSystem.DirectoryExists((Form1.RootUserFolder & "\info"))) Then
            My.Computer.FileSystem.CreateDirectory(Form1.RootUserFolder & "\info")
        End If

        For Each NODE As XmlNode In xmlDoc.SelectNodes("/CarModel/Car")
            If (NODE.SelectSingleNode("Type").InnerText = car.model) And (NODE.SelectSingleNode("Year").InnerText = car.year) Then
                NODE.SelectSingleNode("INFO").InnerText = (Form1.RootUserFolder & "\info\" & car.model & car.year & ".eft")
                My.Computer.FileSystem.WriteAllText((Form1.RootUserFolder & "\info\" & car.model & car.year & ".eft"), dlg_info.txt_info.Text, False)


                ' Only the grid row that is still selected with the same index is marked "Yes";
                ' other rows change only after a reload.
                fill_info_LV(car)

            End If


        Next

        xmlDoc.Save(Form1.RootUserFolder & "\db.xml")
    End Sub

    'Lê o arquivo de informações do carro selecionado
    Private Function read_XMLInfo(ByVal data As car_fields) As String
        ' Returns the INFO text of the first Type and Year match, which is a path or "no", and ""
        ' when nothing matches.
        read_XMLInfo = ""

        For Each NODE As XmlNode In xmlDoc.SelectNodes("/CarModel/Car")
            If (NODE.SelectSingleNode("Type").InnerText = data.model) And (NODE.SelectSingleNode("Year").InnerText = data.year) Then
                Return NODE.SelectSingleNode("INFO").InnerText
            End If
        Next
    End Function

    Private Function remove_XMLInfo(ByVal data As car_fields) As Integer
        msg_box.msg = "Are you sure want remove this field." & vbCrLf & data.model & "," & data.year & "," & data.manuf & vbCrLf & vbCrLf & "The link of data will be removed permanently."
        msg_box.ShowDialog(Me)

        ' Any answer other than Yes cancels with -1, and the file is left untouched.
        If msg_box_result <> MsgBoxResult.Yes Then
            Return -1
        End If


        ' A row with no info gives -1 without changing anything.
        If (data.index < 0) Or (data.info = "no") Or (data.info = "") Then

            Return -1
        End If

        For Each NODE As XmlNode In xmlDoc.SelectNodes("/CarModel/Car")
            If (NODE.SelectSingleNode("Type").InnerText = data.model) And (NODE.SelectSingleNode("Year").InnerText = data.year) Then

                ' The note file and the picture folder are deleted only when the check box is
                ' ticked and the note file exists. Image is reset only in that case.
                If (msg_box.chk_box_state = CheckState.Checked) And My.Computer.FileSystem.FileExists(NODE.SelectSingleNode("INFO").InnerText) Then
                    My.Computer.FileSystem.DeleteFile(NODE.SelectSingleNode("INFO").InnerText)
                    If NODE.SelectSingleNode("Image").InnerText <> "no" Then
                        My.Computer.FileSystem.DeleteDirectory(NODE.SelectSingleNode("Image").InnerText, FileIO.DeleteDirectoryOption.DeleteAllContents)
                    End If
                    NODE.SelectSingleNode("Image").InnerText = "no"
                End If


                ' The INFO link is cleared even when the file is kept on disk.
                NODE.SelectSingleNode("INFO").InnerText = "no"

                xmlDoc.Save(Form1.RootUserFolder & "\db.xml")

                ' Only the first matching node is changed.
                Exit For

            End If

        Next
        ' The grid index is returned so the caller can update that row.
        Return data.index
    End Function

    'salva as imagens para um arquivo de informação
    Private Sub SaveXMLImage(ByVal [file] As String)


        'checa se o diretório de informação existe se não ele cria o diretório
        If (Not My.Computer.FileSystem.DirectoryExists((Form1.RootUserFolder & "\info"))) Then
            My.Computer.FileSystem.CreateDirectory(Form1.RootUserFolder & "\info")
        End If
        Dim short_name As String = My.Computer.FileSystem.GetName([file])
        Dim ext As String = short_name.Substring(0, short_name.Length - 4)

        For Each NODE As XmlNode In xmlDoc.SelectNodes("/CarModel/Car")
            If (NODE.SelectSingleNode("Type").InnerText = car.model) And (NODE.SelectSingleNode("Year").InnerText = car.year) Then

                If (Not My.Computer.FileSystem.DirectoryExists((Form1.RootUserFolder & "\info\img\" & car.model & car.year & "\"))) Then
                    My.Computer.FileSystem.CreateDirectory(Form1.RootUserFolder & "\info\img\" & car.model & car.year & "\")
                End If

                Try
                    ' An existing picture with the same name is overwritten. A failed copy is
                    ' shown, and the folder path below is not stored.
                    My.Computer.FileSystem.CopyFile([file], (Form1.RootUserFolder & "\info\img\" & car.model & car.year & "\" & short_name), True)
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Exclamation)
                    Exit Sub
                End Try
                ' Image holds the folder, not a file, so all pictures of one car share
                ' info\img\<model><year>.
                NODE.SelectSingleNode("Image").InnerText = (Form1.RootUserFolder & "\info\img\" & car.model & car.year)

                fill_info_LV(car)
            End If
        Next

        xmlDoc.Save(Form1.RootUserFolder & "\db.xml")

    End Sub

    Private Function readXMLImage(ByVal data As car_fields) As String
        readXMLImage = ""


        For Each NODE As XmlNode In xmlDoc.SelectNodes("/CarModel/Car")
            If (NODE.SelectSingleNode("Type").InnerText = data.model) And (NODE.SelectSingleNode("Year").InnerText = data.year) Then

                Return NODE.SelectSingleNode("Image").InnerText
            End If

        Next
        Return ""

    End Function

    Private Function removeXMLImage(ByVal data As car_fields) As String


        msg_box.msg = "Are you sure want remove this Image." & vbCrLf & data.model & "," & data.year & "," & data.manuf & vbCrLf & vbCrLf & "The link of data will be removed permanently."
        msg_box.ShowDialog(Me)

        If msg_box_result <> MsgBoxResult.Yes Then
            Return CStr(-1)
        End If


        ' This check reads the info field, so a row without a note cannot have its image removed
        ' here.
        If (data.index < 0) Or (data.info = "no") Or (data.info = "") Then

            Return CStr(-1)
        End If

        For Each NODE As XmlNode In xmlDoc.SelectNodes("/CarModel/Car")
            If (NODE.SelectSingleNode("Type").InnerText = data.model) And (NODE.SelectSingleNode("Year").InnerText = data.year) Then
                ' Image holds the folder of the car's pictures.
                If (msg_box.chk_box_state = CheckState.Checked) And My.Computer.FileSystem.DirectoryExists(NODE.SelectSingleNode("Image").InnerText) Then
                    My.Computer.FileSystem.DeleteDirectory(NODE.SelectSingleNode("Image").InnerText, FileIO.DeleteDirectoryOption.DeleteAllContents)

                End If

                NODE.SelectSingleNode("Image").InnerText = "no"

                xmlDoc.Save(Form1.RootUserFolder & "\db.xml")

                Exit For
            End If

        Next
        Return CStr(data.index)
    End Function

    Public Property msg_box_result() As MsgBoxResult
        Get
            ' remove_XMLInfo and removeXMLImage read this after msg_box.ShowDialog returns.
            Return dialog_result
        End Get
        Set(ByVal value As MsgBoxResult)
            dialog_result = value
        End Set
    End Property

    'Salva e edita uma imagem para um corro
    Public Property save_image() As String
        Get
            ' The getter always returns ""; only setting a path does any work, by copying that
            ' file in.
            Return ""
        End Get
        Set(ByVal [value] As String)

            SaveXMLImage([value])

        End Set
    End Property

    'ordena as colunas do listview
    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick


        ' Usuário clicou na coluna sender As Form5.ListViewdeOrdenação. 
        Dim clickedCol As ColumnHeader = ListView1.Columns(e.Column)
        Dim newSortingOrder As SortOrder

        ' Determine a nova ordem de classificação. Se o usuário 
        ' clicado na mesma coluna, invertê-lo. Caso contrário, classificá-lo no modo ascendente. 
        If (m_SortingColumn Is Nothing) Then
            newSortingOrder = SortOrder.Ascending
        Else
            ' The sort direction is kept only in the header text. A trailing " »" means ascending,
            ' so clicking that column again sorts descending. The old suffix is cut by two
            ' characters, for example "Year »" becomes "Year"; without that cut the suffixes would
            ' pile up.
            If (clickedCol.Equals(m_SortingColumn)) Then

                ' Isso é o mesmo que o do processo. 
                ' Alternar a ordem de classificação. 
                If m_SortingColumn.Text.EndsWith(" " & Chr(187)) Then
                    newSortingOrder = SortOrder.Descending

                Else
                    newSortingOrder = SortOrder.Ascending
                End If
            Else
                'Então é uma nova coluna para ordenar. Classifique a nova coluna no modo ascendente 
                newSortingOrder = SortOrder.Ascending
            End If

            ' Primeiro, exclua a descrição aDorned da anterior coluna de ordenação

            m_SortingColumn.Text = _
            m_SortingColumn.Text.Substring(0, m_SortingColumn.Text.Length - 2)
        End If


        ' Aumente a coluna de ordenação.
        m_SortingColumn = clickedCol


        ' Exibir uma nova descrição aDorned coluna de ordenação.
        If newSortingOrder = SortOrder.Ascending Then
            'Este foi classificado em ordem ascendente já que usa o caractere percential.
            m_SortingColumn.Text = m_SortingColumn.Text & " " & Chr(187)

        Else

            'Este foi classificado em ordem descendente já que usa o caractere N (SimNbolo de ocultação).
            m_SortingColumn.Text = m_SortingColumn.Text & " " & Chr(171)

        End If

        ' Crie um comparador de ordem numérica para ordenar a exibição de lista e classificar o sistema 
        ListView1.ListViewItemSorter = New ListViewComparer(e.Column, newSortingOrder)

        ' Classifique as entradas na coluna clicada. 
        ListView1.Sort()



    End Sub

    'Detecta o evento mouseDoubleClick do listview.
    Private Sub ListView1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseDoubleClick
        Dim iTmSbIdx As Integer
        ' No inline editing in remove mode.
        If Not DBRemoveItem Then

            CurrentItem = ListView1.GetItemAt(e.X, e.Y)
            If Not CurrentItem Is Nothing Then
                CurrentSB = CurrentItem.GetSubItemAt(e.X, e.Y)
                ' The model and year are captured before the edit, as the key for SaveXMLChanges.
                labelTemp = ListView1.GetItemAt(e.X, e.Y).SubItems(1).Text
                yearTemp = CurrentItem.SubItems(3).Text
                iTmSbIdx = CurrentItem.SubItems.IndexOf(CurrentSB)
                Select Case iTmSbIdx
                    ' Only these columns can be edited; Params (5) and Info (8) cannot.
                    Case 1, 2, 3, 4, 6, 7
                        If iTmSbIdx = 0 Then
                            CurrentItem.BeginEdit()
                        Else
                            Dim newLeft, newWidth As Integer
                            ' TextBox1 is a child of the form, not of the list, so the subitem
                            ' bounds are shifted by ListView1's position.
                            newLeft = CurrentSB.Bounds.Left + 2
                            newWidth = CurrentSB.Bounds.Width
                            With TextBox1
                                ' The numeric columns are centred to match their headers.
                                If iTmSbIdx = 2 Or iTmSbIdx = 3 Or iTmSbIdx = 6 Or iTmSbIdx = 7 Then
                                    .TextAlign = HorizontalAlignment.Center
                                Else
                                    .TextAlign = HorizontalAlignment.Left
                                End If
                                .SetBounds(newLeft + ListView1.Left, CurrentSB.Bounds.Top + ListView1.Top, newWidth, CurrentSB.Bounds.Height)
                                .Text = CurrentSB.Text
                                .Show()
                                .Focus()
                            End With
                        End If
                End Select
            End If
        End If
    End Sub

    'Faz a verificação da tecla pressionada no textbox
    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        'Keys.Return = the ENTER key
        'Keys.Escape = the ESC key
        Select Case e.KeyChar
            Case ChrW(Keys.Return)
                bCancelEdit = False
                ' Handled stops the key from reaching the box. Hiding it and focusing the list
                ' moves the focus away (hiding alone does not under Mono), and TextBox1_LostFocus
                ' then saves or discards.
                e.Handled = True
                TextBox1.Hide()
                ListView1.Focus()
            Case ChrW(Keys.Escape)
                bCancelEdit = True
                e.Handled = True
                TextBox1.Hide()
                ListView1.Focus()
        End Select
    End Sub

    'quando o textbox perde o foco o sistema salva e atualiza o bando de dados com a modificação feita pelo usuário.
    Private Sub TextBox1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.LostFocus

        TextBox1.Hide()

        If Not bCancelEdit Then

            ' Empty text is refused and the grid is reloaded from the file. Text made only of
            ' spaces matches neither branch, so nothing is saved and the cell keeps its old value.
            If TextBox1.Text = "" Then
                MsgBox("Please enter a data for this field.", MsgBoxStyle.Exclamation)
                LoadXMLDocument()
            ElseIf TextBox1.Text.Trim <> "" Then

                ' The cell is updated before the file, so the grid shows the new value even if the
                ' save throws.
                CurrentSB.Text = TextBox1.Text

                Dim fieldIndex As Integer
                Dim fieldName As String = ""
                fieldIndex = CurrentItem.SubItems.IndexOf(CurrentSB)

                Select Case fieldIndex

                    Case 1
                        fieldName = "Type"
                    Case 2
                        fieldName = "KmFactor"
                    Case 3
                        fieldName = "Year"
                    Case 4
                        fieldName = "Manufact"
                    Case 6
                        fieldName = "Weight"
                    Case 7
                        fieldName = "HP"
                    Case 8
                        fieldName = "INFO"
                End Select

                SaveXMLChanges(labelTemp, yearTemp, fieldName, CurrentSB.Text)
            End If
        Else
            'Indica que a tecla de 'ESC' foi pressionada. O usuário não quer mais alterar o texto que estava no Item.
            bCancelEdit = False
        End If
        ' bCancelEdit is reset above, so the next edit saves by default.
        ListView1.Focus()
    End Sub
    Private Sub BeginEditListItem(ByVal iTm As ListViewItem, ByVal SubItemIndex As Integer)
        Dim labelLocation As Point
        Dim kea As MouseEventArgs
        labelLocation = iTm.SubItems(SubItemIndex).Bounds.Location
        kea = New MouseEventArgs(MouseButtons.Left, 2, labelLocation.X, labelLocation.Y, 0)
        ListView1_MouseDoubleClick(ListView1, kea)
    End Sub

    Private Sub Add_Car()
        ' Reloads from disk first, so the append works on the current file and not on a stale
        ' xmlDoc.
        xmlDoc.Load(Form1.RootUserFolder & "\db.xml")

        Dim new_car As XmlElement = xmlDoc.CreateElement("Car")

        Dim val_type As XmlElement = xmlDoc.CreateElement("Type")
        ' "New" marks an unfinished row; removeNewOnExit deletes every Car still named "New".
        val_type.InnerText = "New"

        Dim val_KmFactor As XmlElement = xmlDoc.CreateElement("KmFactor")
        val_KmFactor.InnerText = "0"

        Dim val_year As XmlElement = xmlDoc.CreateElement("Year")
        val_year.InnerText = "0"

        Dim val_Manufact As XmlElement = xmlDoc.CreateElement("Manufact")
        val_Manufact.InnerText = "None"

        Dim val_Dumy As XmlElement = xmlDoc.CreateElement("Dumy")
        val_Dumy.InnerText = " ->"

        Dim val_weigth As XmlElement = xmlDoc.CreateElement("Weight")
        val_weigth.InnerText = "0"

        Dim val_hp As XmlElement = xmlDoc.CreateElement("HP")
        val_hp.InnerText = "0"

        Dim val_info As XmlElement = xmlDoc.CreateElement("INFO")
        ' "no" in INFO and Image means nothing is attached.
        val_info.InnerText = "no"

        Dim val_image_path As XmlElement = xmlDoc.CreateElement("Image")
        val_image_path.InnerText = "no"

        new_car.AppendChild(val_type)
        new_car.AppendChild(val_KmFactor)
        new_car.AppendChild(val_year)
        new_car.AppendChild(val_Manufact)
        new_car.AppendChild(val_Dumy)
        new_car.AppendChild(val_weigth)
        new_car.AppendChild(val_hp)
        new_car.AppendChild(val_info)
        new_car.AppendChild(val_image_path)

        xmlDoc.DocumentElement.AppendChild(new_car)
        xmlDoc.Save(Form1.RootUserFolder & "\db.xml")

    End Sub

    'Como a ordem que os dados são inseridos as quatro funções abixo são igulas
    Public Property DBaddItem() As Boolean

        Get
            Return _AddReg
        End Get
        Set(ByVal [value] As Boolean)
            _AddReg = [value]
        End Set
    End Property

    Public Property DBEditItem() As Boolean

        Get
            Return _EditReg
        End Get
        Set(ByVal [value] As Boolean)
            _EditReg = [value]
        End Set
    End Property

    Public Property DBRemoveItem() As Boolean

        Get
            Return _RemoveReg
        End Get
        Set(ByVal [value] As Boolean)
            _RemoveReg = [value]
        End Set
    End Property

    Public WriteOnly Property save_info() As Boolean
        Set(ByVal [value] As Boolean)
            ' Setting True writes dlg_info.txt_info.Text to the note file at once; False only
            ' records the flag.
            can_save_info = [value]
            If can_save_info Then
                'save_info He will save the information in case of full truth by filling in the window information  
                Me.SaveXMLInfo()

            End If
        End Set
    End Property


    Private Sub RemoveItemToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveItemToolStripMenuItem.Click

        For Each selectedListViewItem As ListViewItem In ListView1.SelectedItems
            ' The file is reloaded for each selected row. Only the first Car with that Type and
            ' Year is removed, so one duplicate survives per selected row.
            xmlDoc.Load(Form1.RootUserFolder & "\db.xml")

            Dim modelToRemove As String = selectedListViewItem.SubItems(1).Text
            Dim nodeToRemove As XmlNode = Nothing
            For Each carNode As XmlNode In xmlDoc.SelectNodes("/CarModel/Car")
                Dim typeNode As XmlNode = carNode.SelectSingleNode("Type")
                If typeNode IsNot Nothing AndAlso typeNode.InnerText = modelToRemove AndAlso carNode.SelectSingleNode("Year").InnerText = selectedListViewItem.SubItems(3).Text Then
                    nodeToRemove = carNode
                    Exit For
                End If
            Next
            If Not nodeToRemove Is Nothing Then
                nodeToRemove.ParentNode.RemoveChild(nodeToRemove)
                xmlDoc.Save(Form1.RootUserFolder & "\db.xml")
            End If
        Next

        Me.LoadXMLDocument()
    End Sub

    Private Sub ListView1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseDown

        ' The menu depends on the mode, with remove taking priority. ListView1 fills the form from
        ' 0,0, so list coordinates are also form coordinates.
        If (e.Button = Windows.Forms.MouseButtons.Right) Then
            If Me.DBRemoveItem = True Then
                ContextMenuStrip1.Show(Me, New Drawing.Point(e.X, e.Y))
            ElseIf Me.DBaddItem = True Then

                ContextMenuStrip3.Show(Me, New Drawing.Point(e.X, e.Y))

            ElseIf Me.DBEditItem = True Then

                ContextMenuStrip2.Show(Me, New Drawing.Point(e.X, e.Y))
            End If
        End If
    End Sub

    Private Sub removeNewOnExit()
        ' This runs on every Deactivate, including when msg_box or dlg_info opens. Every car still
        ' named "New" is removed from the file, and xmlDoc is replaced by a fresh load from disk;
        ' when any was removed, the grid is reloaded so that it no longer shows them.
        Dim removed As Boolean = False
        xmlDoc.Load(Form1.RootUserFolder & "\db.xml")

        For Each node As XmlNode In xmlDoc.SelectNodes("/CarModel/Car[Type='New']")
            If Not node Is Nothing Then
                node.ParentNode.RemoveChild(node)
                removed = True
            End If
        Next
        xmlDoc.Save(Form1.RootUserFolder & "\db.xml")
        If removed Then LoadXMLDocument()
    End Sub

    Private Sub AddNewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddNewToolStripMenuItem.Click
        Add_Car()
        LoadXMLDocument()
    End Sub

    Private Sub info_ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles info_ToolStripMenuItem.Click
        dlg_info.mode_view = 0

        ' This also fills car, which SaveXMLInfo and SaveXMLImage later use to find the node.
        str_car = get_selected_fields()

        dlg_info.index_selected = str_car.index
        dlg_info.ShowDialog()

    End Sub

    Private Function get_selected_fields() As car_fields

        ' Takes the first selected row only. With no selection the fields come back empty with
        ' index 0. param is always "", since the Params column is not read.
        For Each lvi As ListViewItem In ListView1.SelectedItems


            If lvi.Selected Then

                With car

                    .model = lvi.SubItems(1).Text
                    .kmfac = lvi.SubItems(2).Text
                    .year = lvi.SubItems(3).Text
                    .manuf = lvi.SubItems(4).Text
                    .param = ""
                    .weight = lvi.SubItems(6).Text
                    .hp = lvi.SubItems(7).Text
                    .info = lvi.SubItems(8).Text
                    .index = lvi.Index

                End With

                get_selected_fields = car
                Exit Function
            End If

        Next

        car.initialize()
        get_selected_fields = car

    End Function

    Private Sub fill_info_LV(ByVal fields As car_fields)
        For Each lvi As ListViewItem In ListView1.SelectedItems
            If lvi.Index = fields.index Then
                lvi.Selected = True
                lvi.SubItems(8).Text = "Yes"
            End If
        Next
    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        Dim fields As car_fields = get_selected_fields()
        ' Gets the INFO value, a path or "no", not the note text itself.
        Dim txt As String = read_XMLInfo(fields)
        dlg_info.mode_view = 1
        dlg_info.show_Info = txt
        dlg_info.Text = txt
        dlg_info.ShowDialog(Me)

    End Sub

    Private Sub RemoveInfoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveInfoToolStripMenuItem.Click
        Dim fields As car_fields = get_selected_fields()
        Dim val As Integer = remove_XMLInfo(fields)
        ' A negative value means cancelled or nothing to remove, and the grid is left alone.
        If val >= 0 Then
            dlg_info.mode_view = 2
            For Each lvi As ListViewItem In ListView1.SelectedItems
                If lvi.Index = val Then
                    lvi.Selected = True
                    lvi.SubItems(8).Text = "no"
                End If
            Next


        End If


    End Sub


    Public ReadOnly Property carmodeviews() As car_fields.views
        Get
            Return car_fields.views.addinfo
        End Get

    End Property

    Public ReadOnly Property img_path() As String
        Get
            Return readXMLImage(get_selected_fields())
        End Get
    End Property

    ''' <summary>
    ''' A value type, so each caller gets its own copy of the fields.
    ''' </summary>
    Public Structure car_fields

        Dim model As String
        Dim kmfac As String
        Dim year As String
        Dim manuf As String
        Dim param As String
        Dim weight As String
        Dim hp As String
        Dim info As String
        ''' <summary>
        ''' The row's position in ListView1 when it was read; sorting the list changes it.
        ''' </summary>
        Dim index As Integer
        Public Sub initialize()

            Me.model = ""
            Me.kmfac = ""
            Me.year = ""
            Me.manuf = ""
            Me.param = ""
            Me.weight = ""
            Me.hp = ""
            Me.info = ""
            Me.index = 0

        End Sub
        Public Enum views
            addinfo
            viewinfo
            removeinfo
        End Enum
    End Structure


End Class
