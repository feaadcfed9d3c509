Namespace Global.Elsazo.ClientApps.Lib.Framework.Presentation

    ''' <summary>
    ''' The forms' error provider. AddHandlers attaches the checks that the designers ask for in
    ''' each control's Tag (flags: 1 required, 128 e-mail address, 256 phone number); the forms
    ''' attach the other Require* checks to a control's Validating event themselves. A failed check
    ''' shows its message beside the control and cancels the event, so ValidateChildren returns
    ''' False; a passed check clears the message unless an earlier check of the same event failed.
    ''' </summary>
    Public Class ValidationProvider
        Inherits ErrorProvider

        Private Const RequiredFlag As Integer = 1
        Private Const EmailFlag As Integer = 128
        Private Const PhoneFlag As Integer = 256

        ' Most a Priority Letter Express (PLX) and a Priority Document Express (PDX) waybill may weigh.
        Private Const LetterEXPMaxKG As Single = 0.5
        Private Const LetterEXPMaxLB As Single = 1.1
        Private Const DocExpMaxKG As Single = 2
        Private Const DocExpMaxLB As Single = 4.4

        Public Sub AddHandlers()
            AddHandlers(ContainerControl)
        End Sub

        Private Sub AddHandlers(Parent As Control)
            For Each Child As Control In Parent.Controls
                Dim Flags As Integer
                If Child.Tag IsNot Nothing AndAlso Integer.TryParse(Child.Tag.ToString, Flags) Then
                    If (Flags And RequiredFlag) <> 0 Then AddHandler Child.Validating, AddressOf RequireToBeFilled
                    If (Flags And EmailFlag) <> 0 Then AddHandler Child.Validating, AddressOf RequireEmailFormat
                    If (Flags And PhoneFlag) <> 0 Then AddHandler Child.Validating, AddressOf RequirePhoneNumberFormat
                End If
                AddHandlers(Child)
            Next
        End Sub

        ''' <summary>
        ''' Clears the messages of every control on the form.
        ''' </summary>
        Public Sub EmptyErrors()
            Clear()
        End Sub

        ''' <summary>
        ''' Shows Message beside the control. Mono's ErrorProvider puts its icon into the control's
        ''' parent as a control of its own, which a TableLayoutPanel lays out in its next free cell
        ''' (the receiver name's icon stood beside Short Code): the icon goes to the first container
        ''' above the tables and follows the control there, beside it as on .NET.
        ''' </summary>
        Public Shadows Sub SetError(control As Control, value As String)
            Dim Mark As Control = Nothing
            Dim Added As ControlEventHandler = Sub(s, e) Mark = e.Control
            Dim Table As Control = TryCast(control.Parent, TableLayoutPanel)
            If Table IsNot Nothing Then AddHandler Table.ControlAdded, Added
            MyBase.SetError(control, value)
            If Table Is Nothing Then Return
            RemoveHandler Table.ControlAdded, Added
            If Mark Is Nothing Then Return
            Dim Place As EventHandler = Sub(s, e) PlaceIcon(control, Mark)
            Dim Host As Control = Table
            While TypeOf Host Is TableLayoutPanel
                AddHandler Host.LocationChanged, Place
                Host = Host.Parent
            End While
            Mark.Parent = Host
            Mark.BringToFront()
            AddHandler control.LocationChanged, Place
            AddHandler control.SizeChanged, Place
            PlaceIcon(control, Mark)
        End Sub

        Private Sub PlaceIcon(control As Control, Mark As Control)
            Dim At As New Point(control.Right + GetIconPadding(control), control.Top + (control.Height - Mark.Height) \ 2)
            Dim Container As Control = control.Parent
            While Container IsNot Mark.Parent
                At.Offset(Container.Location)
                Container = Container.Parent
            End While
            Mark.Location = At
        End Sub

        Public Sub EmptyErrorForControl(sender As Object, e As System.ComponentModel.CancelEventArgs)
            SetError(CType(sender, Control), String.Empty)
        End Sub

        ''' <summary>
        ''' Shows Message beside the control and cancels the event when Failed; otherwise clears it,
        ''' unless an earlier check of this event has failed.
        ''' </summary>
        Private Sub Check(sender As Object, e As System.ComponentModel.CancelEventArgs, Failed As Boolean, Message As String)
            If Failed Then
                SetError(CType(sender, Control), Message)
                e.Cancel = True
            ElseIf Not e.Cancel Then
                SetError(CType(sender, Control), String.Empty)
            End If
        End Sub

        Private Shared Function TextOf(sender As Object) As String
            Return If(CType(sender, Control).Text, String.Empty).Trim
        End Function

        Private Shared Function NumberOf(sender As Object, ByRef Value As Double) As Boolean
            Return Double.TryParse(TextOf(sender), Globalization.NumberStyles.Number, Globalization.CultureInfo.CurrentCulture, Value)
        End Function

        Public Sub RequireToBeFilled(sender As Object, e As System.ComponentModel.CancelEventArgs)
            ' A grid (the commercial invoice's items) is filled when it has rows; it has no text.
            Dim Grid = TryCast(sender, DevExpress.XtraGrid.GridControl)
            Check(sender, e, If(Grid Is Nothing, TextOf(sender) = String.Empty, CType(Grid.MainView, DevExpress.XtraGrid.Views.Base.ColumnView).RowCount = 0), Global.Elsazo.ClientApps.ClickToShip.Application.ResourcesHelper.RequiredFieldMessage)
        End Sub

        Public Sub RequireNumeric(sender As Object, e As System.ComponentModel.CancelEventArgs)
            Dim Value As Double
            Check(sender, e, TextOf(sender) <> String.Empty AndAlso Not NumberOf(sender, Value), Global.Elsazo.ClientApps.ClickToShip.Application.ResourcesHelper.NumericValueRequiredMessage)
        End Sub

        Public Sub RequireNonZeroValue(sender As Object, e As System.ComponentModel.CancelEventArgs)
            Dim Value As Double
            Check(sender, e, Not NumberOf(sender, Value) OrElse Value <= 0, Global.Elsazo.ClientApps.ClickToShip.Application.ResourcesHelper.NumericValueShouldExceedZeroMessage)
        End Sub

        Public Sub RequireFileExists(sender As Object, e As System.ComponentModel.CancelEventArgs)
            Check(sender, e, TextOf(sender) <> String.Empty AndAlso Not IO.File.Exists(TextOf(sender)), Global.Elsazo.ClientApps.ClickToShip.Application.ResourcesHelper.FileDoesNotExistMessage)
        End Sub

        Private Sub RequireEmailFormat(sender As Object, e As System.ComponentModel.CancelEventArgs)
            Check(sender, e, TextOf(sender) <> String.Empty AndAlso Not New Global.Elsazo.ClientApps.ClickToShip.Lib.Services.ValidationSession().IsValidEmailFormat(TextOf(sender)), Global.Elsazo.ClientApps.ClickToShip.Application.ResourcesHelper.EmailAddressRequiredMessage)
        End Sub

        Private Sub RequirePhoneNumberFormat(sender As Object, e As System.ComponentModel.CancelEventArgs)
            Dim Session As New Global.Elsazo.ClientApps.ClickToShip.Lib.Services.ValidationSession()
            Session.ValidateControl(TextOf(sender), String.Empty, Global.Elsazo.ClientApps.ClickToShip.Lib.Enums.DataType.ControlPhone, AllowEmpty:=True)
            Check(sender, e, Session.HasErrors, Global.Elsazo.ClientApps.ClickToShip.Application.ResourcesHelper.PhoneNumberFormatRequiredMessage)
        End Sub

        Public Sub RequireAddressLine1MinLength(sender As Object, e As System.ComponentModel.CancelEventArgs)
            Dim Session As New Global.Elsazo.ClientApps.ClickToShip.Lib.Services.ValidationSession()
            Session.ValidateAddressLine1(TextOf(sender))
            Check(sender, e, Session.HasErrors, Global.Elsazo.ClientApps.ClickToShip.Application.ResourcesHelper.AddressLine1MinLengthMessage)
        End Sub

        ''' <summary>
        ''' IM followed by ten digits, as the import's IOSSValidator checks it; empty passes.
        ''' </summary>
        Public Sub RequireIOSSFormat(sender As Object, e As System.ComponentModel.CancelEventArgs)
            Check(sender, e, TextOf(sender) <> String.Empty AndAlso Not System.Text.RegularExpressions.Regex.IsMatch(TextOf(sender), "^(?:IM)[0-9]{10}$", System.Text.RegularExpressions.RegexOptions.IgnoreCase), Global.Elsazo.ClientApps.ClickToShip.Application.ResourcesHelper.RequireIOSSFormatMessage)
        End Sub

        ''' <summary>
        ''' The check of an EORI number of the given country: its code followed by one to fifteen
        ''' letters or digits; empty passes.
        ''' </summary>
        Public Function RequireEORIFormat(CountryCode As String) As System.ComponentModel.CancelEventHandler
            Return Sub(sender As Object, e As System.ComponentModel.CancelEventArgs)
                       Check(sender, e, TextOf(sender) <> String.Empty AndAlso Not System.Text.RegularExpressions.Regex.IsMatch(TextOf(sender), "^" & System.Text.RegularExpressions.Regex.Escape(CountryCode) & "[A-Z0-9]{1,15}$", System.Text.RegularExpressions.RegexOptions.IgnoreCase), Global.Elsazo.ClientApps.ClickToShip.Application.ResourcesHelper.EORIErrorMessage)
                   End Sub
        End Function

        ''' <summary>
        ''' Eight letters or digits once trimmed, as the waybill import checks it; empty passes.
        ''' </summary>
        Public Sub RequireShortCodeFormat(sender As Object, e As System.ComponentModel.CancelEventArgs)
            Check(sender, e, TextOf(sender) <> String.Empty AndAlso Not System.Text.RegularExpressions.Regex.IsMatch(TextOf(sender).ToUpper, "^[A-Z0-9]{8}$"), Global.Elsazo.ClientApps.ClickToShip.Application.ResourcesHelper.ShortCodeFormatInvalidMessage)
        End Sub

        Private Sub RequireWeight(sender As Object, e As System.ComponentModel.CancelEventArgs, Max As Single, MinMessage As String, MaxMessage As String)
            Dim Value As Double
            If Not NumberOf(sender, Value) OrElse Value <= 0 Then
                Check(sender, e, True, MinMessage)
            Else
                Check(sender, e, Value > Max, MaxMessage)
            End If
        End Sub

        Public Sub RequireWeightPriorityLetterEXPKG(sender As Object, e As System.ComponentModel.CancelEventArgs)
            RequireWeight(sender, e, LetterEXPMaxKG, Global.Elsazo.ClientApps.ClickToShip.Application.ResourcesHelper.WeightLimitMinKGMessage, Global.Elsazo.ClientApps.ClickToShip.Application.ResourcesHelper.WeightLimitMaxKGMessage)
        End Sub

        Public Sub RequireWeightPriorityLetterEXPLB(sender As Object, e As System.ComponentModel.CancelEventArgs)
            RequireWeight(sender, e, LetterEXPMaxLB, Global.Elsazo.ClientApps.ClickToShip.Application.ResourcesHelper.WeightLimitMinLBMessage, Global.Elsazo.ClientApps.ClickToShip.Application.ResourcesHelper.WeightLimitMaxLBMessage)
        End Sub

        Public Sub RequireWeightPriorityDocExpKG(sender As Object, e As System.ComponentModel.CancelEventArgs)
            RequireWeight(sender, e, DocExpMaxKG, Global.Elsazo.ClientApps.ClickToShip.Application.ResourcesHelper.WeightLimitMinKGMessage, Global.Elsazo.ClientApps.ClickToShip.Application.ResourcesHelper.WeightLimitMaxKGMessage)
        End Sub

        Public Sub RequireWeightPriorityDocExpLB(sender As Object, e As System.ComponentModel.CancelEventArgs)
            RequireWeight(sender, e, DocExpMaxLB, Global.Elsazo.ClientApps.ClickToShip.Application.ResourcesHelper.WeightLimitMinLBMessage, Global.Elsazo.ClientApps.ClickToShip.Application.ResourcesHelper.WeightLimitMaxLBMessage)
        End Sub

        ''' <summary>
        ''' The account chosen in the sender (its SelectedValue is the account number) must be
        ''' approved for the payment method and product group.
        ''' </summary>
        Private Sub RequireAllowedAccount(sender As Object, e As System.ComponentModel.CancelEventArgs, Allowed As Func(Of Global.Elsazo.ClientApps.ClickToShip.Lib.DataEntities.AccountRecord, Boolean), Message As String)
            Dim Account = Global.Elsazo.ClientApps.ClickToShip.Lib.Services.AccountService.GetByNumberAccountRecord(CStr(CType(sender, ComboBox).SelectedValue))
            Check(sender, e, Account IsNot Nothing AndAlso Not Allowed(Account), Message)
        End Sub

        Public Sub RequireAllowedARCCDOMAccount(sender As Object, e As System.ComponentModel.CancelEventArgs)
            RequireAllowedAccount(sender, e, Function(Account) Account.DOM_ARCC, Global.Elsazo.ClientApps.ClickToShip.Application.ResourcesHelper.AccountNotApprovedARCCMessage)
        End Sub

        Public Sub RequireAllowedARCCEXPAccount(sender As Object, e As System.ComponentModel.CancelEventArgs)
            RequireAllowedAccount(sender, e, Function(Account) Account.EXP_ARCC, Global.Elsazo.ClientApps.ClickToShip.Application.ResourcesHelper.AccountNotApprovedARCCMessage)
        End Sub

        ' There is no message of its own for cash collection at the shipper's (ASCC): the receiver's
        ' (ARCC) one is shown.
        Public Sub RequireAllowedASCCDOMAccount(sender As Object, e As System.ComponentModel.CancelEventArgs)
            RequireAllowedAccount(sender, e, Function(Account) Account.DOM_ASCC, Global.Elsazo.ClientApps.ClickToShip.Application.ResourcesHelper.AccountNotApprovedARCCMessage)
        End Sub

        Public Sub RequireAllowedASCCEXPAccount(sender As Object, e As System.ComponentModel.CancelEventArgs)
            RequireAllowedAccount(sender, e, Function(Account) Account.EXP_ASCC, Global.Elsazo.ClientApps.ClickToShip.Application.ResourcesHelper.AccountNotApprovedARCCMessage)
        End Sub

        Public Sub RequireAllowedThrdPartyDOMAccount(sender As Object, e As System.ComponentModel.CancelEventArgs)
            RequireAllowedAccount(sender, e, Function(Account) Account.DOM_ThrdParty, Global.Elsazo.ClientApps.ClickToShip.Application.ResourcesHelper.AccountNotApprovedThirdPartyDomesticMessage)
        End Sub

        Public Sub RequireAllowedThrdPartyEXPAccount(sender As Object, e As System.ComponentModel.CancelEventArgs)
            RequireAllowedAccount(sender, e, Function(Account) Account.EXP_ThrdParty, Global.Elsazo.ClientApps.ClickToShip.Application.ResourcesHelper.AccountNotApprovedThirdPartyExpressMessage)
        End Sub

    End Class

End Namespace
