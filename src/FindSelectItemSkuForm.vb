' Runs a modal dialog that looks up an item by SKU through the service and builds a pricing-line
' object from it. The search button and save both use the same lookup, which colors the SKU box
' green on a hit or red on a miss and keeps the found item for save to reuse. Callers use
' ShowDialog, which blocks until the form closes and then returns that object however the form was
' closed.
Imports PRIVEREL.Util
Imports SWSecure
Imports CCLControls
Imports PRIVEREL.VMT_ITEM_PRICING_HDR_VO
Imports System.Windows.Forms

Public Class FindSelectItemSkuForm

    Dim ctx As SecurityContext
    Dim service As IServiceMain
    ''' <summary>
    ''' Created once with the form, so its fields keep whatever earlier save attempts wrote into
    ''' them.
    ''' </summary>
    Dim o As New VMT_ITEM_PRICING_LINES_VO1
    ''' <summary>
    ''' Latest lookup result: Nothing before any search and after a miss.
    ''' </summary>
    Dim item As VMT_ITEMS_VO1
    Dim TrueColor As Color = Color.LightGreen
    Dim FalseColor As Color = Color.IndianRed

    Public Sub New(ByRef ctx As SecurityContext)
        InitializeComponent()
        Me.ctx = ctx
        Me.service = New ServiceMain
        SetResources()
    End Sub

    Private Sub FindSelectItemSkuForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
        Catch ex As Exception
            CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    Private Sub SetResources()
        Me.Text = GetResxMessage("VinLpnSettingsLinesNewTitle")
        Me.LblTitle.Text = GetResxMessage("VinLpnSettingsLinesNewTitle")

        Me.GroupBox1.Text = GetResxMessage("AppSearchBtn")
        Me.LblSku.Text = GetResxMessage("AppSkuLbl")
        Me.LblMaiDescription.Text = GetResxMessage("AppDescriptionLbl")

    End Sub

    ''' <summary>
    ''' The Initialize argument is never read. An empty SKU skips the lookup. A miss clears the
    ''' description but leaves the price box as it was.
    ''' </summary>
    Sub LoadDatosTmtItems(Initialize As Boolean)
        Try
            If ValidateFields() Then
                item = service.VmtItemsGetList(ctx.Owner.OWN_ID, Me.TxtSku.Text)

                If item Is Nothing Then
                    Me.TxtSku.BackColor = FalseColor
                    Me.TxtMaiDescription.Text = Nothing
                Else
                    TxtSku.BackColor = TrueColor
                    TxtMaiDescription.Text = item.MAI_DESCRIPTION
                    Me.TxtPrice.Text = item.MAI_PRICE
                End If
            End If
        Catch ex As Exception
            CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Blocks until the form closes, then hands back o rather than the dialog result.
    ''' </summary>
    Public Function ShowDialog() As VMT_ITEM_PRICING_LINES_VO1
        MyBase.ShowDialog()

        Return Me.o
    End Function

    Private Sub BtnSku_Click(sender As Object, e As EventArgs) Handles BtnSku.Click
        Try
            LoadDatosTmtItems(True)
        Catch ex As Exception
            CCLUtilidades.ShowError(ex)
        End Try
    End Sub

    Private Function ValidateFields()
        Try
            If Me.TxtSku.Text = String.Empty Then
                MessageBox.Show("Debe ingresar el SKU")
                Return False
            End If
            Return True
        Catch ex As Exception
            CCLUtilidades.ShowError(ex)
            Return False
        End Try

    End Function

    Private Sub BntSave_Click(sender As Object, e As EventArgs) Handles BntSave.Click
        If ValidateFields() Then
            ' The lookup reruns when none has been done yet, the last one found nothing or the SKU
            ' was changed since. Save then stops while the SKU is still unknown, with the SKU box
            ' left red.
            If item Is Nothing OrElse item.MAI_SKU <> Me.TxtSku.Text Then
                LoadDatosTmtItems(True)
                If item Is Nothing Then
                    Return
                End If
            End If
            Me.o.ITPL_ITEM_ID = item.MAI_ID
            Me.o.ITPL_ITEM_SKU = Me.TxtSku.Text
            Me.o.ITPL_ITEM_DESCRIPTION = Me.TxtMaiDescription.Text
            Me.o.ITPL_PREVIOUS_VALUE = Me.TxtPrice.Text
            ' The first four fields are already written to o here, so a save stopped for a missing
            ' new price leaves them set.
            If Me.TxtNewPrice.Text = String.Empty Then
                MessageBox.Show("Debe ingresar el nuevo precio")
                Return
            End If
            Me.o.ITPL_NEW_VALUE = Me.TxtNewPrice.Text

            ' Only a completed save sets OK, so callers can tell it apart from the close button.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If

    End Sub

    Private Sub BtnClose_Click(sender As Object, e As EventArgs) Handles BtnClose.Click
        Me.Close()
    End Sub
End Class
