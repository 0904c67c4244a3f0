' Shows a license agreement that the user must either accept or decline, and ends the whole
' application on a decline. On load, the form resets two flags and fills a text box with the
' agreement, built from string fragments. Each button records its choice in those flags and then
' closes the form. Closing raises FormClosing, which refuses to close unless a button set
' clicked_on_button, and which executes End when accepted is False. The buttons must therefore set
' both flags before calling Close. When the user accepts, the form closes normally and control
' returns to the code that showed it.
Option Strict Off
Option Explicit On
Imports System.Diagnostics.Process
Imports Microsoft.Win32

Friend Class dbalic
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' These two flags carry the user's choice from the button handlers to the FormClosing handler.
	''' clicked_on_button tells a button press apart from any other close request, such as the
	''' title-bar close box. accepted decides whether the application keeps running. Both are reset
	''' in the Load handler, so each showing of the form starts undecided.
	''' </summary>
	Dim accepted, clicked_on_button As Boolean
	
	''' <summary>
	''' Handles Accept: it marks the choice as made and accepted, then closes. FormClosing sees both
	''' flags as True, so it lets the form close without ending the application.
	''' </summary>
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		' Both flags have to be set before Me.Close, because the closing handler reads them when
		' Close raises FormClosing; closing first would be blocked as a close without a button
		' press.
		accepted = True
		clicked_on_button = True
		Me.Close()
	End Sub
	
	''' <summary>
	''' Handles Do Not Accept: it marks the choice as made but declined, then shuts the program
	''' down.
	''' </summary>
	Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
		accepted = False
		clicked_on_button = True
		'UPGRADE_WARNING: Application will terminate when End is executed. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="1334FB8D-31C8-47F6-9E95-98B6C1EF6D96"'
		On Error Resume Next
		' Closing raises FormClosing, which sees clicked_on_button True and accepted False and
		' executes End there. The steps below only run if control comes back from Close.
		Me.Close()
		' Lets pending window messages be processed before the End statement that follows
		' terminates the application.
		System.Windows.Forms.Application.DoEvents()
		End
    End Sub
	
	''' <summary>
	''' Prepares the dialog each time it loads: it runs the shared form setup, clears the choice
	''' flags and loads the agreement text into Text1.
	''' </summary>
	Private Sub dbalic_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim buff As String
		
		' Called with this form and False before any controls are filled in, so the text and label
		' set below come after whatever this setup applies.
		Call initialise_form(Me, False)
		
		' Starting with both flags False means that closing the form any way other than the two
		' buttons is refused until the user picks one.
		accepted = False
		clicked_on_button = False
		
		Label3.Text = "Copyright 1999-2021 by Zalvitra Associates Ltd, All rights reserved"
		
		' The agreement is built up in a local buffer. Each section begins with an upper-case
		' heading line and ends with vbCrLf followed by a blank line.
		buff = "END USER LICENSE AGREEMENT FOR ADVANCED QUERY TOOL VERSION 10" & vbCrLf
		buff = buff & vbCrLf
		buff = buff & "DEFINITIONS" & vbCrLf
		buff = buff & "(a) ""Zalvitra"" means Zalvitra Associates Ltd and its suppliers and licensors, if any;" & vbCrLf
		' A fragment with no trailing vbCrLf runs on into the next fragment in the same paragraph,
		' so its closing space is what separates the words. For example, "which " followed by "may
		' also include" gives "which may also include".
		buff = buff & "(b) ""Software"" means version 10 of the Advanced Query Tool software program, which "
		buff = buff & "may also include documentation, associated media, printed materials, and online and electronic documentation;" & vbCrLf
		buff = buff & "(c) ""Software Edition"" means the edition of the Software for which a license has been purchased; " & vbCrLf
		buff = buff & "(d) ""You"" means the user of the Software;" & vbCrLf
		buff = buff & "(e) ""Registered User"" means a user of the Software for whom a license has been purchased, either by themselves or by a third party;" & vbCrLf
		buff = buff & "(f) ""Proprietary Rights"" means all property in the Software and rights to patents, trade marks, service marks, "
		buff = buff & "trade names, inventions, trade secrets, copyright, moral rights, rights in a design, know-how, confidential information "
		buff = buff & "and all or any other intellectual property rights whether or not registered relating to the origin, manufacture, programming, "
		buff = buff & "operating and/or servicing of the Software and any related enhancements or modifications;" & vbCrLf
		buff = buff & "(g) ""License Key"" is an unlock key issued to a Registered User upon receipt of payment." & vbCrLf
		buff = buff & vbCrLf
		buff = buff & "EVALUATION USAGE" & vbCrLf
		buff = buff & "If You are not a Registered User, You may use the Software for evaluation and trial purposes only. You may use "
		buff = buff & "the Software for a period of up to 30 days from the date of installation. After this period, You must purchase a license "
		buff = buff & "of the Software or remove it from your computer." & vbCrLf
		buff = buff & vbCrLf
		buff = buff & "REGISTERED USAGE" & vbCrLf
		buff = buff & "If You are a Registered User, you may use the Software Edition in perpetuity." & vbCrLf
		buff = buff & "Unless You are issued with a Single Key License, your License Key can only be used by You. "
		buff = buff & "If any person other than You uses either the License Key or Software which has been registered with the License "
		buff = buff & "Key, either deliberately or inadvertently, then this agreement is being violated." & vbCrLf
		buff = buff & vbCrLf
		buff = buff & "SINGLE KEY LICENSE" & vbCrLf
		buff = buff & "A Single Key Agreement may be agreed to between Zalvitra and your organisation.  That agreement will state the number of "
		buff = buff & "Registered Users who may use the License Key. The number of users using either the License Key or the Software which has "
		buff = buff & "been registered with the License Key may not exceed this number. " & vbCrLf
		buff = buff & vbCrLf
		buff = buff & "EDITIONS" & vbCrLf
		buff = buff & "There are two editions of the Software; both editions are subject to this Agreement. The first edition is the Standard "
		buff = buff & "Edition of the Software, the second edition is the Extended Edition. The Proof of Entitlement letter states the "
		buff = buff & "Edition to which You are licensed.  Upon installing, upgrading, registering or using any edition of the Software, "
		buff = buff & "you are reaffirming that you are bound to the terms of this Agreement. " & vbCrLf
		buff = buff & vbCrLf
		buff = buff & "PRODUCT DELIVERY" & vbCrLf
		buff = buff & "Product delivery is by way of License Keys emailed on receipt of payment. The License Keys unlock the Software file "
		buff = buff & "downloadable from Zalvitra's website www.vendor-site.example. "
		buff = buff & "The License Keys are included in a letter giving Proof of Entitlement to the license, which letter Zalvitra will provide "
		buff = buff & "to You promptly following receipt of payment." & vbCrLf
		buff = buff & vbCrLf
		buff = buff & "ACTIVATION" & vbCrLf
		buff = buff & "The License Key must be Activated in order for the Software to be fully functional. "
		buff = buff & "You must Deactivate the License Key prior to removing the Software or License Key from a machine." & vbCrLf
		buff = buff & vbCrLf
		buff = buff & "OWNERSHIP" & vbCrLf
		buff = buff & "Zalvitra Associates retains all Proprietary Rights in and to the Software and all copies thereof. All rights not specifically "
		buff = buff & "granted in this Agreement, including Federal and International Copyrights, are reserved by Zalvitra. The purchased license "
		buff = buff & "gives You limited license to use the Software. "
		buff = buff & "The Software is protected by copyright and other intellectual property laws and by international treaties. "
		buff = buff & "You acknowledge that the Proprietary Rights in the Software belong to Zalvitra and You will not dispute such ownership." & vbCrLf
		buff = buff & vbCrLf
		buff = buff & "PROHIBITIONS" & vbCrLf
		buff = buff & "You may not do any of the following:" & vbCrLf
		' The prohibition list puts each item on its own line with a leading " - ". Where an item
		' is split across two fragments, the continuation is indented with three spaces so it
		' lines up under the item text.
		buff = buff & " - translate, reverse engineer, decompile, disassemble, or otherwise reduce the" & vbCrLf
		buff = buff & "   Software to a human-perceivable form," & vbCrLf
		buff = buff & " - modify or create derivative works based on the Software," & vbCrLf
		buff = buff & " - rent, lease, sublicense or otherwise transfer rights to the Software," & vbCrLf
		buff = buff & " - remove any proprietary notices or labels on or from the Software." & vbCrLf
		buff = buff & " - disclose your License Key to any third party nor allow any third party to have " & vbCrLf
		buff = buff & "   access to or use of your License Key." & vbCrLf
		buff = buff & vbCrLf
		buff = buff & "SERVICES EXCLUDED" & vbCrLf
		buff = buff & "No services for implementation, installation, development and/or training are included with a license purchase." & vbCrLf
		buff = buff & vbCrLf
		buff = buff & "CONFIDENTIALITY" & vbCrLf
		buff = buff & "To the extent that Zalvitra has access to information provided by You or otherwise available as a result of Your "
		buff = buff & "using or activating the Software, Zalvitra acknowledges and agrees that such information is highly confidential and "
		buff = buff & "private in nature and agrees to hold such information in the strictest of confidence, and to protect such information. "
		buff = buff & "Zalvitra shall not use or disclose such information without Your prior written consent. " & vbCrLf
		buff = buff & vbCrLf
		buff = buff & "LIMITED WARRANTY AND DISCLAIMER" & vbCrLf
		buff = buff & "Zalvitra warrants that, for a period of ninety (90) days from the date of purchase (as evidenced by a copy of "
		buff = buff & "Your receipt) when used with a recommended hardware configuration, the Software will perform in substantial "
		buff = buff & "conformance with the documentation supplied with the Software.  Zalvitra also warrants that the Software and "
		buff = buff & "Your use of the Software does not and will not knowingly infringe the intellectual property rights of any third party." & vbCrLf
		buff = buff & vbCrLf
		buff = buff & "NO OTHER WARRANTY" & vbCrLf
		buff = buff & "Except as set forth in the foregoing limited warranty, Zalvitra disclaims all other warranties, "
		buff = buff & "either expressed or implied, or otherwise including the warranties of merchantability and fitness for a particular "
		buff = buff & "purpose. Also, there is no warranty of non-infringement, title or quiet enjoyment. If applicable law implies any "
		buff = buff & "warranties with respect to the Software, all such warranties are limited in duration to ninety (90) days from the "
		buff = buff & "date of delivery. No oral or written information or advice given by Zalvitra, its dealers, distributors, agents or "
		buff = buff & "employees shall create a warranty or in any way increase the scope of this warranty." & vbCrLf
		buff = buff & vbCrLf
		buff = buff & "(USA only) Some states do not allow the exclusion of implied warranties, so the above exclusion may not "
		buff = buff & "apply to You. This warranty gives You specific legal rights and You may also have other legal rights that vary from state to state." & vbCrLf
		buff = buff & vbCrLf
		buff = buff & "LIMITATION OF LIABILITY" & vbCrLf
		buff = buff & "In no event will Zalvitra be liable for direct, indirect, special, incidental, cover, or consequential damages arising "
		buff = buff & "out of the use of or inability to use the Software or user documentation, even if advised of the possibility of such "
		buff = buff & "damages.  In no case shall Zalvitra's liability exceed the license fee paid by You for the Software." & vbCrLf
		buff = buff & vbCrLf
		buff = buff & "CANCELLATION OF LICENSE" & vbCrLf
		buff = buff & "If the purchase of the license is cancelled or reversed then this agreement is Terminated. You must remove the "
		buff = buff & "Software from your computer and destroy all copies of the License Key." & vbCrLf
		buff = buff & "A license may be cancelled in some other other circumstances.  These include, but are not limited to, the license "
		buff = buff & "being superceded or replaced. In this case You will receive a Notification of Cancellation of License letter from Zalvitra. "
		buff = buff & "Upon receipt of such letter You must remove the License Key from all machines and destroy all copies of the License Key." & vbCrLf
		buff = buff & vbCrLf
		buff = buff & "TERMINATION" & vbCrLf
		buff = buff & "The license will terminate automatically if You fail to comply with the limitations described herein and do not cure "
		buff = buff & "such failure within thirty (30) days of becoming aware of such failure. "
		buff = buff & "This license is effective until terminated. You may terminate it at any time. "
		buff = buff & "You agree that upon license termination You will destroy this Software, including the License Key and Proof of "
		buff = buff & "Entitlement letter, all support files generated by the Software, all copies, functionally-equivalent derivatives, and "
		buff = buff & "all portions and modifications thereof in any form." & vbCrLf
		buff = buff & vbCrLf
		buff = buff & "BASIS OF BARGAIN" & vbCrLf
		buff = buff & "The Limited Warranty and Disclaimer and Limitation of Liability set forth above are fundamental elements of the "
		buff = buff & "basis of this Agreement. Zalvitra would not be able to provide the Software on an economic "
		buff = buff & "basis without such limitations. All applicable license fees will be paid in United States of America dollars." & vbCrLf
		buff = buff & vbCrLf
		buff = buff & "NO VARIATION" & vbCrLf
		buff = buff & "No variation of any of these Terms shall be effective unless in writing and signed by Zalvitra and You. "
		buff = buff & "No action or communication of Zalvitra, other than an express written waiver, may be construed as a waiver "
		buff = buff & "of any clause of this agreement. In the event that Zalvitra waives any specific part of this agreement, such "
		buff = buff & "fact does not mean that any other part is waived. In the event of any inconsistency between the terms in "
		buff = buff & "this agreement and the terms contained in any purchase order or other communication sent by you, the terms "
		' The doubled vbCrLf leaves a blank line before the governing-law paragraph, which has no
		' heading of its own.
		buff = buff & "of this agreement shall prevail." & vbCrLf & vbCrLf
		buff = buff & "This agreement, its validity and effect, shall be interpreted under and governed by the laws of New Zealand "
		' The last fragment has no trailing vbCrLf, so the text ends right after the final
		' sentence.
		buff = buff & "and be subject to the exclusive jurisdiction of the New Zealand courts."
		
        ' The finished text is assigned to the control in a single step, only after the whole
        ' buffer has been built.
        Text1.Text = buff
    End Sub
	
	''' <summary>
	''' The body is empty, so everything that happens at close is decided in the FormClosing handler
	''' below.
	''' </summary>
	Private Sub dbalic_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    End Sub
	
	''' <summary>
	''' Acts as the gate for every close request, whether it comes from the buttons' Close calls or
	''' from the window's own close controls.
	''' </summary>
	Private Sub dbalic_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		
        ' A close request that did not come from either button is cancelled, and the user is told
        ' to choose. This keeps the dialog open until a decision is made.
        If Not clicked_on_button Then
            ' Setting Cancel stops this close request, so the form stays on screen and its flags
            ' are left unchanged.
            e.Cancel = True
            MsgBox("Click on either Accept or Do Not Accept")
        Else
            ' The request came from a button. On a decline, End terminates the application right
            ' here, so the code that showed this form never runs again. On an accept, the handler
            ' returns and the close goes ahead.
            If Not accepted Then
                End
            End If
        End If
    End Sub
End Class
