Imports Startup

Namespace TagPrinting
    Partial Friend Class DataBrowserForm
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' After an update the grid shows the goods of the saved record's category again.
        ''' </summary>
        Private Sub LoadPage(ByVal record As StartupState, ByVal pageIndex As Integer)
            HandleDataTableChanged(LookupItem(record.Prefix), EventArgs.Empty)
        End Sub

        Friend Shared Function GetResourceObject1() As System.Drawing.Image
            Return AppResources.ImageResources.GetImage013()
        End Function

        Friend Shared Function GetResourceObject2() As System.Drawing.Image
            Return AppResources.ImageResources.GetImage014()
        End Function

        Friend Shared Function GetResourceObject3() As System.Drawing.Image
            Return AppResources.ImageResources.GetImage010()
        End Function

        Friend Shared Function GetResourceObject4() As System.Drawing.Image
            Return AppResources.ImageResources.GetImage003()
        End Function

        Friend Shared Function GetResourceObject5() As System.Drawing.Image
            Return AppResources.ImageResources.GetImage001()
        End Function

        Friend Shared Function GetResourceObject6() As System.Drawing.Image
            Return AppResources.ImageResources.GetImage011()
        End Function

        Friend Shared Function GetResourceObject7() As System.Drawing.Image
            Return AppResources.ImageResources.GetImage012()
        End Function

        Friend Shared Function GetResourceAcr() As System.Drawing.Image
            Return AppResources.ImageResources.GetImage082()
        End Function

        Friend Shared Function GetResourceAct() As System.Drawing.Image
            Return AppResources.ImageResources.GetImage083()
        End Function

        Friend Shared Function GetResourceAcs() As System.Drawing.Image
            Return AppResources.ImageResources.GetImage084()
        End Function

        Friend Shared Sub SetPuPrimaryImage(ByVal target As Object, ByVal value As System.Drawing.Image)
            DirectCast(target, App.Ui4.ImageButton).DownImage = value
        End Sub

        Friend Shared Sub SetPuCaption(ByVal target As Object, ByVal value As String)
            DirectCast(target, App.Ui4.ImageButton).Caption = value
        End Sub

        Friend Shared Sub SetPuSecondaryImage(ByVal target As Object, ByVal value As System.Drawing.Image)
            DirectCast(target, App.Ui4.ImageButton).EnterImage = value
        End Sub

        Friend Shared Sub SetPuWidth(ByVal target As Object, ByVal value As Integer)
            DirectCast(target, App.Ui4.ImageButton).Opacity = value
        End Sub

        Friend Shared Sub SetPuColor(ByVal target As Object, ByVal value As System.Drawing.Color)
            DirectCast(target, App.Ui4.ImageButton).TintColor = value
        End Sub

        Friend Shared Sub SetPuTertiaryImage(ByVal target As Object, ByVal value As System.Drawing.Image)
            DirectCast(target, App.Ui4.ImageButton).LeaveImage = value
        End Sub

        Friend Shared Sub SetPnText(ByVal target As Object, ByVal value As String)
            DirectCast(target, SelectionControls.SearchComboBox).PlaceholderText = value
        End Sub

        Friend Shared Sub SetPnFlag(ByVal target As Object, ByVal value As Boolean)
            DirectCast(target, SelectionControls.SearchComboBox).ShowContextMenu = value
        End Sub

        Friend Shared Sub SetPsText(ByVal target As Object, ByVal value As String)
            DirectCast(target, InputControls.CustomTextBox).HintText = value
        End Sub

        Friend Shared Sub SetPsFlag(ByVal target As Object, ByVal value As Boolean)
            DirectCast(target, InputControls.CustomTextBox).ShowContextMenu = value
        End Sub

        Friend Shared Sub SetPsStyle(ByVal target As Object, ByVal value As InputControls.CustomTextBox.TextDataType)
            DirectCast(target, InputControls.CustomTextBox).DataType = value
        End Sub

        Friend Shared Sub SetImageTreeHostEnabled(ByVal target As Object, ByVal value As Boolean)
            DirectCast(target, TreeEditor.TreeEditorPanel).IsLocked = value
        End Sub

        Friend Shared Sub SetImageTreeHostImageList(ByVal target As Object, ByVal value As ImageList)
            DirectCast(target, TreeEditor.TreeEditorPanel).ImageList = value
        End Sub

        Friend Shared Sub SetImageTreeHostNode(ByVal target As Object, ByVal value As TreeNode)
            DirectCast(target, TreeEditor.TreeEditorPanel).SelectedNode = value
        End Sub

        Friend Shared Function GetTreeView1(ByVal target As Object) As TreeView
            Return DirectCast(target, DataBrowserForm).TreeView1
        End Function

        Friend Shared Function GetToolStripLabel1(ByVal target As Object) As Object
            Return DirectCast(target, DataBrowserForm).ToolStripLabel1
        End Function

        Friend Shared Function GetToolStripLabel2(ByVal target As Object) As Object
            Return DirectCast(target, DataBrowserForm).ToolStripLabel2
        End Function

        Friend Shared Function GetToolStripButton1(ByVal target As Object) As Object
            Return DirectCast(target, DataBrowserForm).ToolStripButton1
        End Function

        Friend Shared Function GetToolStripButton2(ByVal target As Object) As Object
            Return DirectCast(target, DataBrowserForm).ToolStripButton2
        End Function

        Friend Shared Function GetToolStripButton3(ByVal target As Object) As Object
            Return DirectCast(target, DataBrowserForm).ToolStripButton3
        End Function

        Friend Shared Function GetCheckBox1(ByVal target As Object) As Object
            Return DirectCast(target, DataBrowserForm).CheckBox1
        End Function

        Friend Shared Function GetCheckBox2(ByVal target As Object) As Object
            Return DirectCast(target, DataBrowserForm).CheckBox2
        End Function

        Friend Shared Function GetRadioButton1(ByVal target As Object) As Object
            Return DirectCast(target, DataBrowserForm).RadioButton1
        End Function

        Friend Shared Function GetMyTextBox4(ByVal target As Object) As Object
            Return DirectCast(target, DataBrowserForm).MyTextBox4
        End Function

        Friend Shared Function GetDataGridView1(ByVal target As Object) As Object
            Return DirectCast(target, DataBrowserForm).DataGridView1
        End Function

        Friend Shared Function ReadDesignerState(ByVal target As Object) As Object
            Return DirectCast(target, DataBrowserForm).BackgroundWorker1
        End Function

        Friend Shared Function ReadDesignerFlag(ByVal target As Object) As Object
            Return DirectCast(target, DataBrowserForm).BackgroundWorker2
        End Function

        Friend Shared Function IsEdkMatch(ByVal code As String, ByVal rights As String, ByVal role As String) As Boolean
            Return al.AccessChecker.edk(code, rights, role)
        End Function

        Friend Shared Function ShowFormDialog(ByVal form As Object) As DialogResult
            Return DirectCast(form, Form).ShowDialog()
        End Function

        Friend Shared Function GetUiContext() As Object
            Return d.AppContext.Current
        End Function

        Friend Shared Function GetBindingForm(ByVal context As Object) As Object
            Return DirectCast(context, d.AppContext.HostForm).BSForm
        End Function

        Friend Shared Function ResolveIdt(ByVal sql As Object) As DataTable
            Return DataAccess2.DataAccessHelper.LoadTable(sql)
        End Function

        Friend Shared Function ResolveIdx(ByVal text As Object) As App.Entities.Record
            Return DataAccess2.DataAccessHelper.ReadRecord(text)
        End Function

        Friend Shared Function ResolveSession(ByVal notes As Object) As App.Config.ConnectionSettings
            Return DataAccess.DatabaseReader.ReadRecord(notes)
        End Function

        Friend Shared Function LookupItem(ByVal prefix As Object) As DataTable
            Return Global.Data.OleDbDataAccess.GetTableByRecord(prefix)
        End Function

        Friend Shared Function LookupGroup(ByVal code As Object) As DataTable
            Return Global.Data.OleDbDataAccess.GetTableByKey(code)
        End Function

        Friend Shared Function IsGdxValid(ByVal record As Object) As Boolean
            Return Global.Data.OleDbDataAccess.ExecuteRecordStatement(record)
        End Function

        Friend Shared Function IsGdmValid(ByVal record As Object) As Boolean
            Return Global.Data.OleDbDataAccess.RecordExists(record)
        End Function

        Friend Shared Function IsGduValid(ByVal record As Object) As Boolean
            Return Global.Data.OleDbDataAccess.InsertRecord(record)
        End Function

        Friend Shared Function IsGdvMatch(ByVal record As Object, ByVal oldRecord As Object) As Boolean
            Return Global.Data.OleDbDataAccess.UpdateRecord(record, oldRecord)
        End Function

        Friend Shared Function IsOaqValid(ByVal record As Object) As Boolean
            Return Global.Data.Access.DatabaseHelper.ExecuteItemQuery(record)
        End Function

        Friend Shared Function IsObaValid(ByVal record As Object) As Boolean
            Return Global.Data.Access.DatabaseHelper.InsertItemCommand(record)
        End Function

        Friend Shared Function GetIfpValue() As String
            Return App.Data6.DataAccess12.NextCode()
        End Function

        Friend Shared Sub RunIfqAction()
            App.Data6.DataAccess12.BumpVersion()
        End Sub

        Friend Shared Function LoadResource(ByVal text As Object) As App.Models3.RecordState
            Return App.Data4.OleDbQueries.ReadPageRecord(text)
        End Function

        Friend Shared Function FormatText(ByVal text As Object) As App.Storage.PageRecord
            Return App.Database2.PageRepository.ReadPageRecord(CStr(text))
        End Function

        Friend Shared Function LoadAccount(ByVal text As Object) As App.Models.AccountRecord
            Return App.Database.OleDbGateway.ReadAccount(text)
        End Function

        Friend Shared Function GetCheckBoxChecked(ByVal checkBox As Object) As Boolean
            Return DirectCast(checkBox, CheckBox).Checked
        End Function

        Friend Shared Function GetRadioButtonChecked(ByVal radioButton As Object) As Boolean
            Return DirectCast(radioButton, RadioButton).Checked
        End Function

        Friend Shared Sub SetToolStripItemEnabled(ByVal item As Object, ByVal value As Boolean)
            DirectCast(item, ToolStripItem).Enabled = value
        End Sub

        Friend Shared Sub SetTextBoxText(ByVal textBox As Object, ByVal value As Object)
            DirectCast(textBox, TextBox).Text = CStr(value)
        End Sub

        Friend Shared Sub SetGridDataSource(ByVal grid As Object, ByVal value As Object)
            DirectCast(grid, DataGridView).DataSource = value
        End Sub

        Friend Shared Sub SetWorkerReportsProgress(ByVal worker As Object, ByVal value As Boolean)
            DirectCast(worker, System.ComponentModel.BackgroundWorker).WorkerReportsProgress = value
        End Sub

        Friend Shared Sub SetWorkerSupportsCancellation(ByVal worker As Object, ByVal value As Boolean)
            DirectCast(worker, System.ComponentModel.BackgroundWorker).WorkerSupportsCancellation = value
        End Sub

        Friend Shared Function IsWorkerBusy(ByVal worker As Object) As Boolean
            Return DirectCast(worker, System.ComponentModel.BackgroundWorker).IsBusy
        End Function

        Friend Shared Sub RunWorker(ByVal worker As Object)
            DirectCast(worker, System.ComponentModel.BackgroundWorker).RunWorkerAsync()
        End Sub

        Friend Shared Function CompareStrings(ByVal first As Object, ByVal second As Object, ByVal textCompare As Boolean) As Integer
            Return AppCore.Settings2.CompareText(first, second, textCompare)
        End Function

        Friend Shared Function TrimString(ByVal text As Object) As String
            Return CStr(text).Trim()
        End Function

        Friend Shared Function ConcatStrings(ByVal parts As String()) As String
            Return String.Concat(parts)
        End Function

        Friend Shared Function ParseDouble(ByVal text As Object) As Double
            Return Val(text)
        End Function
    End Class
End Namespace
