' Stand-in for the C1 ribbon (C1.Win.C1Ribbon) and the C1.Framework enum that MainForm's designer names.
' A working WinForms control: a quick-access row over a TabControl whose pages hold the groups; each group
' lays out real buttons, combo boxes and separators. Only the members the program uses are here.

Namespace C1.Framework
    Public Enum AutoSizeElement
        None
        Width
        Height
        Both
    End Enum
End Namespace

Namespace C1.Win.C1Ribbon

    Public Enum TextImageRelation
        ImageBeforeText
        ImageAboveText
    End Enum

    Public Enum SupportedGroupSizing
        None
        LargeImageOnly
        SmallImageOnly
    End Enum

    Public Enum VisualStyle
        Office2007Blue
        Office2007Silver
        Office2007Black
    End Enum

    Public Enum RibbonComboBoxStyle
        DropDown
        DropDownList
    End Enum

    ''' <summary>A list that tells its owner when it changes, so the ribbon lays itself out again.</summary>
    Public Class RibbonCollection(Of T)
        Inherits System.Collections.ObjectModel.Collection(Of T)
        Private ReadOnly mOwner As Action
        Friend Sub New(ByVal oOwner As Action)
            mOwner = oOwner
        End Sub
        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As T)
            MyBase.InsertItem(index, item)
            mOwner()
        End Sub
        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            MyBase.RemoveItem(index)
            mOwner()
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            mOwner()
        End Sub
    End Class

    ''' <summary>Base of everything shown on the ribbon: keeps the state and the controls that show it.</summary>
    Public MustInherit Class RibbonItem
        Inherits Component

        Public Event Click As EventHandler
        Friend Ribbon As C1Ribbon
        Friend ReadOnly Views As New List(Of Control)
        Private mText As String = ""
        Private mEnabled As Boolean = True
        Private mVisible As Boolean = True
        Private mSmall As Image, mLarge As Image
        Public Property Name As String = ""
        Public Property TextImageRelation As TextImageRelation = TextImageRelation.ImageBeforeText
        ''' <summary>
        ''' SupportedGroupSizing is only stored in this stub; C1 uses it to decide how a group's
        ''' items shrink when the ribbon gets narrow.
        ''' </summary>
        Public Property SupportedGroupSizing As SupportedGroupSizing

        Public Overridable Property Text As String
            Get
                Return mText
            End Get
            Set(ByVal value As String)
                mText = If(value, "")
                Changed()
            End Set
        End Property
        Public Property Enabled As Boolean
            Get
                Return mEnabled
            End Get
            Set(ByVal value As Boolean)
                mEnabled = value
                Changed()
            End Set
        End Property
        Public Property Visible As Boolean
            Get
                Return mVisible
            End Get
            Set(ByVal value As Boolean)
                mVisible = value
                Changed()
            End Set
        End Property
        Public Property SmallImage As Image
            Get
                Return mSmall
            End Get
            Set(ByVal value As Image)
                mSmall = value
                Changed()
            End Set
        End Property
        Public Property LargeImage As Image
            Get
                Return mLarge
            End Get
            Set(ByVal value As Image)
                mLarge = value
                Changed()
            End Set
        End Property

        Public Sub PerformClick()
            If mEnabled Then RaiseEvent Click(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Makes one more control showing this item (bSmall: the quick-access row).</summary>
        Friend Function NewView(ByVal bSmall As Boolean) As Control
            Dim oView As Control = CreateView(bSmall)
            Views.Add(oView)
            UpdateView(oView)
            Return oView
        End Function
        Protected MustOverride Function CreateView(ByVal bSmall As Boolean) As Control
        Protected Overridable Sub UpdateView(ByVal oView As Control)
            oView.Enabled = mEnabled
            oView.Visible = mVisible
        End Sub
        Protected Sub Changed()
            For Each oView As Control In Views
                UpdateView(oView)
            Next
            If Ribbon IsNot Nothing Then Ribbon.RibbonLayout()
        End Sub

        Friend Shared Function Scaled(ByVal oImg As Image, ByVal nSize As Integer) As Image
            If oImg Is Nothing Then Return Nothing
            Return New Bitmap(oImg, nSize, nSize)
        End Function
    End Class

    Public Class RibbonButton
        Inherits RibbonItem

        Protected Overrides Function CreateView(ByVal bSmall As Boolean) As Control
            Dim oBtn As New Button With {.FlatStyle = FlatStyle.Flat, .Tag = bSmall}
            oBtn.FlatAppearance.BorderSize = 0
            AddHandler oBtn.Click, Sub() PerformClick()
            Return oBtn
        End Function
        Protected Overrides Sub UpdateView(ByVal oView As Control)
            MyBase.UpdateView(oView)
            Dim oBtn As Button = DirectCast(oView, Button)
            Dim nTxtW As Integer = TextRenderer.MeasureText(Text, oBtn.Font).Width
            oBtn.Text = Text
            If Not CBool(oBtn.Tag) AndAlso TextImageRelation = TextImageRelation.ImageAboveText Then
                oBtn.Image = Scaled(If(LargeImage, SmallImage), 32)
                oBtn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
                oBtn.Size = New Size(Math.Max(nTxtW + 10, 44), 76)
            Else
                oBtn.Image = Scaled(SmallImage, 16)
                oBtn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
                oBtn.Size = New Size(nTxtW + 30, 24)
            End If
        End Sub
    End Class

    Public Class RibbonSeparator
        Inherits RibbonItem

        Protected Overrides Function CreateView(ByVal bSmall As Boolean) As Control
            Return New Label With {.BorderStyle = BorderStyle.Fixed3D, .Size = New Size(2, 76)}
        End Function
    End Class

    Public Class RibbonComboBox
        Inherits RibbonItem

        Public Event TextChanged As EventHandler
        Public Event SelectedIndexChanged As EventHandler
        Public ReadOnly Property Items As RibbonCollection(Of RibbonItem)
        Public Property Label As String = ""
        Public Property TextAreaWidth As Integer = 80
        Public Property DropDownStyle As RibbonComboBoxStyle = RibbonComboBoxStyle.DropDown
        Private mIndex As Integer = -1
        Private mBusy As Boolean

        Public Sub New()
            Items = New RibbonCollection(Of RibbonItem)(AddressOf Changed)
        End Sub

        Public Property SelectedIndex As Integer
            Get
                Return mIndex
            End Get
            Set(ByVal value As Integer)
                If value = mIndex Then Return
                mIndex = value
                RaiseEvent SelectedIndexChanged(Me, EventArgs.Empty)
                If value >= 0 AndAlso value < Items.Count Then Text = Items(value).Text
            End Set
        End Property
        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(ByVal value As String)
                If If(value, "") = MyBase.Text Then Return
                MyBase.Text = value
                RaiseEvent TextChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Protected Overrides Function CreateView(ByVal bSmall As Boolean) As Control
            Dim oPnl As New Panel With {.Size = New Size(TextAreaWidth + 60, 24)}
            Dim oLbl As New Label With {.Text = Label, .AutoSize = True, .Location = New Point(2, 4)}
            Dim oCbo As New ComboBox With {.Width = TextAreaWidth, .Location = New Point(oPnl.Width - TextAreaWidth - 2, 1)}
            If DropDownStyle = RibbonComboBoxStyle.DropDownList Then oCbo.DropDownStyle = ComboBoxStyle.DropDownList
            oPnl.Controls.Add(oLbl)
            oPnl.Controls.Add(oCbo)
            AddHandler oCbo.SelectedIndexChanged, Sub()
                                                      If Not mBusy Then SelectedIndex = oCbo.SelectedIndex
                                                  End Sub
            AddHandler oCbo.TextChanged, Sub()
                                             If Not mBusy AndAlso oCbo.DropDownStyle = ComboBoxStyle.DropDown Then Text = oCbo.Text
                                         End Sub
            Return oPnl
        End Function
        Protected Overrides Sub UpdateView(ByVal oView As Control)
            MyBase.UpdateView(oView)
            Dim oCbo As ComboBox = DirectCast(oView.Controls(1), ComboBox)
            mBusy = True
            oCbo.Items.Clear()
            For Each oItem As RibbonItem In Items
                oCbo.Items.Add(oItem.Text)
            Next
            If mIndex < oCbo.Items.Count Then oCbo.SelectedIndex = mIndex
            If oCbo.DropDownStyle = ComboBoxStyle.DropDown Then oCbo.Text = Text
            mBusy = False
        End Sub
    End Class

    Public Class RibbonGroup
        Inherits RibbonItem

        Public ReadOnly Property Items As RibbonCollection(Of RibbonItem)
        Friend ReadOnly Panel As New Panel With {.BorderStyle = BorderStyle.FixedSingle}
        Private ReadOnly mCaption As New Label With {.Dock = DockStyle.Bottom, .TextAlign = ContentAlignment.MiddleCenter, .Height = 16}

        Public Sub New()
            Items = New RibbonCollection(Of RibbonItem)(AddressOf Changed)
            Panel.Controls.Add(mCaption)
            Views.Add(Panel)
        End Sub
        Protected Overrides Function CreateView(ByVal bSmall As Boolean) As Control
            Return Panel
        End Function
        Protected Overrides Sub UpdateView(ByVal oView As Control)
            MyBase.UpdateView(oView)
            mCaption.Text = Text
        End Sub

        ''' <summary>Places the items top to bottom in columns as high as the group; a separator takes a column of its own.</summary>
        Friend Sub LayoutItems(ByVal nHeight As Integer)
            Dim nX As Integer = 3, nY As Integer = 3, nColW As Integer = 0
            For Each oItem As RibbonItem In Items
                oItem.Ribbon = Ribbon
                Dim oView As Control = oItem.Views.Find(Function(v) v.Parent Is Panel)
                If oView Is Nothing Then
                    oView = oItem.NewView(False)
                    Panel.Controls.Add(oView)
                End If
                If Not oItem.Visible Then Continue For
                Dim bSep As Boolean = TypeOf oItem Is RibbonSeparator
                If bSep Then oView.Height = nHeight - 24
                If oView.Height > nHeight - 23 Then oView.Height = nHeight - 23
                If (nY + oView.Height > nHeight - 18 OrElse bSep) AndAlso nY > 3 Then
                    nX += nColW + 3 : nY = 3 : nColW = 0
                End If
                oView.Location = New Point(nX, nY)
                nColW = Math.Max(nColW, oView.Width)
                nY += oView.Height + 2
                If bSep Then nY = nHeight
            Next
            Panel.Size = New Size(Math.Max(nX + nColW + 4, TextRenderer.MeasureText(Text, mCaption.Font).Width + 8), nHeight)
        End Sub
    End Class

    Public Class RibbonTab
        Inherits RibbonItem

        Public ReadOnly Property Groups As RibbonCollection(Of RibbonGroup)
        Friend ReadOnly Page As New TabPage With {.BackColor = Color.AliceBlue, .AutoScroll = True}

        Public Sub New()
            Groups = New RibbonCollection(Of RibbonGroup)(AddressOf Changed)
            Views.Add(Page)
        End Sub
        Protected Overrides Function CreateView(ByVal bSmall As Boolean) As Control
            Return Page
        End Function
        Protected Overrides Sub UpdateView(ByVal oView As Control)
            Page.Text = Text
        End Sub
    End Class

    ''' <summary>The quick-access row: links to items that also sit in the groups.</summary>
    Public Class RibbonQat
        Inherits Component
        Public Property Name As String = ""
        Public ReadOnly Property ItemLinks As New List(Of RibbonItem)
        Public ReadOnly Property HotItemLinks As New List(Of RibbonItem)
    End Class

    Public Class RibbonApplicationMenu
        Inherits Component
        Public Property Name As String = ""
        ''' <summary>
        ''' Visible is only stored in this stub, which draws no application button; in C1 it shows
        ''' or hides the application menu button.
        ''' </summary>
        Public Property Visible As Boolean = True
    End Class

    Public Class RibbonTopToolBar
        Inherits Component
        Public Property Name As String = ""
    End Class

    Public Class RibbonBottomToolBar
        Inherits Component
        Public Property Name As String = ""
    End Class

    Public Class RibbonConfigToolBar
        Inherits Component
        Public Property Name As String = ""
    End Class

    Public Class C1Ribbon
        Inherits Control
        Implements ISupportInitialize

        Public ReadOnly Property Tabs As RibbonCollection(Of RibbonTab)
        ''' <summary>
        ''' AllowContextMenu is only stored in this stub, which shows no context menu; in C1 it
        ''' turns the ribbon's right-click menu on or off.
        ''' </summary>
        Public Property AllowContextMenu As Boolean = True
        Public Property ApplicationMenuHolder As RibbonApplicationMenu
        Public Property AutoSizeElement As C1.Framework.AutoSizeElement
        Public Property BottomToolBarHolder As RibbonBottomToolBar
        Public Property ConfigToolBarHolder As RibbonConfigToolBar
        Public Property TopToolBarHolder As RibbonTopToolBar
        ''' <summary>
        ''' VisualStyle is only stored in this stub; in C1 it picks the Office 2007 colour scheme
        ''' that the ribbon is drawn with.
        ''' </summary>
        Public Property VisualStyle As VisualStyle
        Private mQat As RibbonQat
        Private mInit As Boolean
        Private ReadOnly mQatRow As New FlowLayoutPanel With {.Dock = DockStyle.Top, .Height = 24, .WrapContents = False}
        Private ReadOnly mTabCtl As New TabControl With {.Dock = DockStyle.Fill}

        Public Sub New()
            Tabs = New RibbonCollection(Of RibbonTab)(AddressOf RibbonLayout)
            Dock = DockStyle.Top
            Controls.Add(mTabCtl)
            Controls.Add(mQatRow)
        End Sub

        Public Property QatHolder As RibbonQat
            Get
                Return mQat
            End Get
            Set(ByVal value As RibbonQat)
                mQat = value
                RibbonLayout()
            End Set
        End Property

        Public Property SelectedTabIndex As Integer
            Get
                Return mTabCtl.SelectedIndex
            End Get
            Set(ByVal value As Integer)
                RibbonLayout()
                If value >= 0 AndAlso value < mTabCtl.TabCount Then mTabCtl.SelectedIndex = value
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            mInit = True
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            mInit = False
            RibbonLayout()
        End Sub

        ''' <summary>Brings the controls in line with the tabs, groups, items and quick-access links.</summary>
        Friend Sub RibbonLayout()
            If mInit Then Return
            Dim nSel As Integer = mTabCtl.SelectedIndex
            mTabCtl.SuspendLayout()
            For Each oTab As RibbonTab In Tabs
                oTab.Ribbon = Me
                If Not mTabCtl.TabPages.Contains(oTab.Page) Then mTabCtl.TabPages.Add(oTab.Page)
                ' Groups wider than the page scroll sideways, and then leave room for the scroll bar.
                Dim nH As Integer = Height - mQatRow.Height - 34
                If LayoutTab(oTab, nH) > Width - 8 Then LayoutTab(oTab, nH - SystemInformation.HorizontalScrollBarHeight)
            Next
            For Each oPage As TabPage In mTabCtl.TabPages.Cast(Of TabPage).ToList
                If Not Tabs.Any(Function(t) t.Page Is oPage) Then mTabCtl.TabPages.Remove(oPage)
            Next
            If nSel >= 0 AndAlso nSel < mTabCtl.TabCount Then mTabCtl.SelectedIndex = nSel
            mTabCtl.ResumeLayout()
            If mQat IsNot Nothing AndAlso mQatRow.Controls.Count <> mQat.ItemLinks.Count Then
                For Each oView As Control In mQatRow.Controls.Cast(Of Control).ToList
                    mQatRow.Controls.Remove(oView)
                Next
                For Each oItem As RibbonItem In mQat.ItemLinks
                    Dim oView As Control = oItem.NewView(True)
                    oView.Margin = Padding.Empty
                    mQatRow.Controls.Add(oView)
                Next
            End If
        End Sub

        ''' <summary>Lays the groups of a tab side by side at height nHeight; gives the width they take.</summary>
        Private Function LayoutTab(ByVal oTab As RibbonTab, ByVal nHeight As Integer) As Integer
            Dim nX As Integer = 2
            For Each oGrp As RibbonGroup In oTab.Groups
                oGrp.Ribbon = Me
                If oGrp.Panel.Parent IsNot oTab.Page Then oTab.Page.Controls.Add(oGrp.Panel)
                oGrp.LayoutItems(Math.Max(nHeight, 60))
                If Not oGrp.Visible Then Continue For
                oGrp.Panel.Location = New Point(nX + oTab.Page.AutoScrollPosition.X, 2)
                nX += oGrp.Panel.Width + 3
            Next
            Return nX
        End Function

        Protected Overrides Sub OnSizeChanged(ByVal e As EventArgs)
            MyBase.OnSizeChanged(e)
            RibbonLayout()
        End Sub

        ''' <summary>Every item on the ribbon, combo box entries included, for finding one by name.</summary>
        Private Function AllItems() As IEnumerable(Of RibbonItem)
            Dim oList As New List(Of RibbonItem)
            For Each oTab As RibbonTab In Tabs
                For Each oGrp As RibbonGroup In oTab.Groups
                    oList.Add(oGrp)
                    For Each oItem As RibbonItem In oGrp.Items
                        oList.Add(oItem)
                        If TypeOf oItem Is RibbonComboBox Then oList.AddRange(DirectCast(oItem, RibbonComboBox).Items)
                    Next
                Next
            Next
            Return oList
        End Function

        ''' <summary>Writes the customisable layout (selected tab, quick-access links) as XML.</summary>
        Public Sub Save(ByVal qPath As String)
            Dim oRoot As New XElement("ribbon", New XAttribute("selectedTab", SelectedTabIndex))
            If mQat IsNot Nothing Then
                For Each oItem As RibbonItem In mQat.ItemLinks
                    oRoot.Add(New XElement("qat", New XAttribute("name", oItem.Name)))
                Next
            End If
            oRoot.Save(qPath)
        End Sub

        ''' <summary>Reads a layout written by Save; names that are no longer on the ribbon are skipped.</summary>
        Public Sub Load(ByVal qPath As String)
            Dim oRoot As XElement = XElement.Load(qPath)
            If mQat IsNot Nothing Then
                Dim oItems = AllItems()
                mQat.ItemLinks.Clear()
                For Each oEl As XElement In oRoot.Elements("qat")
                    Dim oItem = oItems.FirstOrDefault(Function(i) i.Name = CStr(oEl.Attribute("name")))
                    If oItem IsNot Nothing Then mQat.ItemLinks.Add(oItem)
                Next
                mQatRow.Controls.Clear()
                RibbonLayout()
            End If
            SelectedTabIndex = CInt(oRoot.Attribute("selectedTab"))
        End Sub
    End Class

End Namespace
