Partial Public NotInheritable Class MainForm
    Inherits Form

    ''' <summary>
    ''' MainForm is Partial and NotInheritable, so its other declarations may add members but no
    ''' class can derive from it. Every field below is Private, so only code inside MainForm can
    ''' read or replace these controls and values. Boolean fields such as this one start as False
    ''' until code sets them.
    ''' </summary>
    Private _isLoading As Boolean
    ''' <summary>
    ''' Starts as False.
    ''' </summary>
    Private Flag2 As Boolean
    ''' <summary>
    ''' The order of these declarations has no effect on layout, tab order or z-order. Those follow
    ''' TabIndex and the order in which controls are added to their parents. Each control field is
    ''' Nothing until it is assigned, and touching one before then throws NullReferenceException.
    ''' </summary>
    Private Button3 As System.Windows.Forms.Button
    ''' <summary>
    ''' Checked is True for both the Checked and the Indeterminate states. Code that must tell them
    ''' apart should read CheckState instead.
    ''' </summary>
    Private CheckBox4 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Setting a GroupBox's Enabled to False also disables every control inside it, whatever their
    ''' own Enabled values are.
    ''' </summary>
    Private GroupBox5 As System.Windows.Forms.GroupBox
    Private GroupBox6 As System.Windows.Forms.GroupBox
    Private CheckBox7 As System.Windows.Forms.CheckBox
    Private CheckBox8 As System.Windows.Forms.CheckBox
    Private CheckBox9 As System.Windows.Forms.CheckBox
    Private CheckBox10 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Hiding a TabPage with Visible or Hide does not remove its tab header. A page only leaves the
    ''' strip when it is removed from the TabControl's TabPages.
    ''' </summary>
    Private TabPage11 As System.Windows.Forms.TabPage
    Private Button12 As System.Windows.Forms.Button
    Private Button13 As System.Windows.Forms.Button
    Private Button14 As System.Windows.Forms.Button
    Private Label15 As System.Windows.Forms.Label
    Private GroupBox16 As System.Windows.Forms.GroupBox
    Private TextBox17 As System.Windows.Forms.TextBox
    Private Button18 As System.Windows.Forms.Button
    Private Label19 As System.Windows.Forms.Label
    Private Label20 As System.Windows.Forms.Label
    Private Button21 As System.Windows.Forms.Button
    Private GroupBox22 As System.Windows.Forms.GroupBox
    Private GroupBox23 As System.Windows.Forms.GroupBox
    Private Button24 As System.Windows.Forms.Button
    Private Button25 As System.Windows.Forms.Button
    Private TextBox26 As System.Windows.Forms.TextBox
    Private TextBox27 As System.Windows.Forms.TextBox
    Private Label28 As System.Windows.Forms.Label
    Private GroupBox29 As System.Windows.Forms.GroupBox
    Private Label30 As System.Windows.Forms.Label
    Private CheckBox65 As System.Windows.Forms.CheckBox
    Private CheckBox66 As System.Windows.Forms.CheckBox
    Private CheckBox67 As System.Windows.Forms.CheckBox
    Private GroupBox68 As System.Windows.Forms.GroupBox
    Private CheckBox69 As System.Windows.Forms.CheckBox
    Private CheckBox70 As System.Windows.Forms.CheckBox
    Private CheckBox71 As System.Windows.Forms.CheckBox
    Private CheckBox72 As System.Windows.Forms.CheckBox
    Private CheckBox73 As System.Windows.Forms.CheckBox
    Private CheckBox74 As System.Windows.Forms.CheckBox
    Private CheckBox75 As System.Windows.Forms.CheckBox
    Private Button76 As System.Windows.Forms.Button
    Private Button77 As System.Windows.Forms.Button
    Private Button78 As System.Windows.Forms.Button
    Private GroupBox79 As System.Windows.Forms.GroupBox
    Private CheckBox80 As System.Windows.Forms.CheckBox
    Private CheckBox81 As System.Windows.Forms.CheckBox
    Private GroupBox82 As System.Windows.Forms.GroupBox
    Private CheckBox83 As System.Windows.Forms.CheckBox
    Private CheckBox84 As System.Windows.Forms.CheckBox
    Private CheckBox85 As System.Windows.Forms.CheckBox
    Private CheckBox86 As System.Windows.Forms.CheckBox
    Private GroupBox87 As System.Windows.Forms.GroupBox
    Private GroupBox88 As System.Windows.Forms.GroupBox
    Private CheckBox89 As System.Windows.Forms.CheckBox
    Private CheckBox90 As System.Windows.Forms.CheckBox
    Private Button91 As System.Windows.Forms.Button
    Private Button92 As System.Windows.Forms.Button
    Private Label93 As System.Windows.Forms.Label
    Private ComboBox94 As System.Windows.Forms.ComboBox
    Private CheckBox95 As System.Windows.Forms.CheckBox
    Private GroupBox96 As System.Windows.Forms.GroupBox
    Private TextBox97 As System.Windows.Forms.TextBox
    Private Label98 As System.Windows.Forms.Label
    Private GroupBox99 As System.Windows.Forms.GroupBox
    Private CheckBox100 As System.Windows.Forms.CheckBox
    Private GroupBox101 As System.Windows.Forms.GroupBox
    Private GroupBox102 As System.Windows.Forms.GroupBox
    Private CheckBox103 As System.Windows.Forms.CheckBox
    Private CheckBox104 As System.Windows.Forms.CheckBox
    Private GroupBox105 As System.Windows.Forms.GroupBox
    Private Label106 As System.Windows.Forms.Label
    Private Label107 As System.Windows.Forms.Label
    Private ComboBox108 As System.Windows.Forms.ComboBox
    Private Label109 As System.Windows.Forms.Label
    Private ComboBox110 As System.Windows.Forms.ComboBox
    Private GroupBox111 As System.Windows.Forms.GroupBox
    Private Button112 As System.Windows.Forms.Button
    Private CheckBox113 As System.Windows.Forms.CheckBox
    Private GroupBox114 As System.Windows.Forms.GroupBox
    Private CheckBox115 As System.Windows.Forms.CheckBox
    Private CheckBox116 As System.Windows.Forms.CheckBox
    Private Label117 As System.Windows.Forms.Label
    ''' <summary>
    ''' Value is a Decimal held between Minimum and Maximum, which are 0 and 100 unless changed.
    ''' Assigning a value outside them throws ArgumentOutOfRangeException, so clamp before
    ''' assigning. A stored 250 with Maximum still at 100 would throw rather than show 100.
    ''' </summary>
    Private NumericUpDown118 As System.Windows.Forms.NumericUpDown
    Private Label119 As System.Windows.Forms.Label
    Private Label120 As System.Windows.Forms.Label
    Private CheckBox121 As System.Windows.Forms.CheckBox
    Private CheckBox122 As System.Windows.Forms.CheckBox
    Private CheckBox123 As System.Windows.Forms.CheckBox
    Private Label124 As System.Windows.Forms.Label
    Private CheckBox125 As System.Windows.Forms.CheckBox
    Private Button126 As System.Windows.Forms.Button
    Private Button127 As System.Windows.Forms.Button
    Private CheckBox128 As System.Windows.Forms.CheckBox
    Private GroupBox129 As System.Windows.Forms.GroupBox
    Private Label130 As System.Windows.Forms.Label
    Private Label131 As System.Windows.Forms.Label
    Private Label132 As System.Windows.Forms.Label
    Private Label133 As System.Windows.Forms.Label
    Private Label134 As System.Windows.Forms.Label
    Private TextBox135 As System.Windows.Forms.TextBox
    Private TextBox136 As System.Windows.Forms.TextBox
    Private TextBox137 As System.Windows.Forms.TextBox
    Private TextBox138 As System.Windows.Forms.TextBox
    Private TextBox139 As System.Windows.Forms.TextBox
    Private CheckBox140 As System.Windows.Forms.CheckBox
    Private CheckBox141 As System.Windows.Forms.CheckBox
    Private CheckBox142 As System.Windows.Forms.CheckBox
    Private GroupBox143 As System.Windows.Forms.GroupBox
    Private GroupBox144 As System.Windows.Forms.GroupBox
    Private CheckBox145 As System.Windows.Forms.CheckBox
    Private Label146 As System.Windows.Forms.Label
    Private NumericUpDown147 As System.Windows.Forms.NumericUpDown
    Private Button148 As System.Windows.Forms.Button
    Private TextBox149 As System.Windows.Forms.TextBox
    Private Label150 As System.Windows.Forms.Label
    Private GroupBox151 As System.Windows.Forms.GroupBox
    Private Label152 As System.Windows.Forms.Label
    Private CheckBox153 As System.Windows.Forms.CheckBox
    Private TabPage154 As System.Windows.Forms.TabPage
    Private GroupBox155 As System.Windows.Forms.GroupBox
    Private GroupBox156 As System.Windows.Forms.GroupBox
    Private CheckBox157 As System.Windows.Forms.CheckBox
    Private CheckBox158 As System.Windows.Forms.CheckBox
    Private Button159 As System.Windows.Forms.Button
    Private Button160 As System.Windows.Forms.Button
    Private Button161 As System.Windows.Forms.Button
    Private Label162 As System.Windows.Forms.Label
    Private Button163 As System.Windows.Forms.Button
    Private Label164 As System.Windows.Forms.Label
    Private TextBox165 As System.Windows.Forms.TextBox
    Private GroupBox166 As System.Windows.Forms.GroupBox
    Private CheckBox167 As System.Windows.Forms.CheckBox
    Private CheckBox168 As System.Windows.Forms.CheckBox
    Private CheckBox170 As System.Windows.Forms.CheckBox
    Private NumericUpDown171 As System.Windows.Forms.NumericUpDown
    Private CheckBox172 As System.Windows.Forms.CheckBox
    Private GroupBox173 As System.Windows.Forms.GroupBox
    Private CheckBox174 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' HelpProvider keeps each control's help settings inside the provider itself. Replacing the
    ''' provider instance drops the settings made on the old one.
    ''' </summary>
    Private HelpProvider175 As System.Windows.Forms.HelpProvider
    Private GroupBox177 As System.Windows.Forms.GroupBox
    Private ComboBox178 As System.Windows.Forms.ComboBox
    Private GroupBox179 As System.Windows.Forms.GroupBox
    Private Button181 As System.Windows.Forms.Button
    Private GroupBox182 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Short type names such as Button resolve through the imported System.Windows.Forms namespace.
    ''' They are the same control types as the fully qualified declarations above.
    ''' </summary>
    Private Button183 As Button
    Private Button184 As System.Windows.Forms.Button
    Private CheckBox185 As System.Windows.Forms.CheckBox
    Private NumericUpDown187 As System.Windows.Forms.NumericUpDown
    Private GroupBox189 As System.Windows.Forms.GroupBox
    Private GroupBox190 As System.Windows.Forms.GroupBox
    Private ComboBox191 As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' ShowDialog returns a DialogResult. The dialog's Font only holds the user's new choice when
    ''' that result is OK.
    ''' </summary>
    Private FontDialog192 As System.Windows.Forms.FontDialog
    Private GroupBox193 As System.Windows.Forms.GroupBox
    Private Button194 As System.Windows.Forms.Button
    Private Button195 As System.Windows.Forms.Button
    Private TextBox196 As System.Windows.Forms.TextBox
    Private Label197 As System.Windows.Forms.Label
    Private TextBox198 As System.Windows.Forms.TextBox
    Private Label199 As System.Windows.Forms.Label
    Private GroupBox200 As System.Windows.Forms.GroupBox
    Private Button201 As System.Windows.Forms.Button
    Private NumericUpDown202 As System.Windows.Forms.NumericUpDown
    Private CheckBox203 As System.Windows.Forms.CheckBox
    Private Label204 As System.Windows.Forms.Label
    Private NumericUpDown205 As System.Windows.Forms.NumericUpDown
    Private CheckBox206 As System.Windows.Forms.CheckBox
    Private CheckBox207 As System.Windows.Forms.CheckBox
    Private Button208 As System.Windows.Forms.Button
    Private Button209 As System.Windows.Forms.Button
    Private Button210 As System.Windows.Forms.Button
    Private Label211 As System.Windows.Forms.Label
    Private TabPage212 As System.Windows.Forms.TabPage
    Private GroupBox213 As System.Windows.Forms.GroupBox
    Private TextBox214 As System.Windows.Forms.TextBox
    Private Label215 As System.Windows.Forms.Label
    Private GroupBox216 As System.Windows.Forms.GroupBox
    Private TextBox217 As System.Windows.Forms.TextBox
    Private Label218 As System.Windows.Forms.Label
    Private TextBox219 As System.Windows.Forms.TextBox
    Private CheckBox220 As System.Windows.Forms.CheckBox
    Private CheckBox221 As System.Windows.Forms.CheckBox
    Private CheckBox222 As System.Windows.Forms.CheckBox
    Private CheckBox223 As System.Windows.Forms.CheckBox
    Private CheckBox224 As System.Windows.Forms.CheckBox
    Private Label225 As System.Windows.Forms.Label
    Private CheckBox226 As System.Windows.Forms.CheckBox
    Private CheckBox227 As System.Windows.Forms.CheckBox
    Private CheckBox228 As System.Windows.Forms.CheckBox
    Private CheckBox229 As System.Windows.Forms.CheckBox
    Private Button230 As System.Windows.Forms.Button
    Private Button231 As System.Windows.Forms.Button
    Private Button232 As System.Windows.Forms.Button
    Private Label233 As System.Windows.Forms.Label
    Private TabPage234 As System.Windows.Forms.TabPage
    Private GroupBox235 As System.Windows.Forms.GroupBox
    Private GroupBox236 As System.Windows.Forms.GroupBox
    Private TextBox237 As System.Windows.Forms.TextBox
    Private Label238 As System.Windows.Forms.Label
    Private GroupBox239 As System.Windows.Forms.GroupBox
    Private TextBox240 As System.Windows.Forms.TextBox
    Private Label241 As System.Windows.Forms.Label
    Private GroupBox242 As System.Windows.Forms.GroupBox
    Private TextBox243 As System.Windows.Forms.TextBox
    Private Label244 As System.Windows.Forms.Label
    Private GroupBox245 As System.Windows.Forms.GroupBox
    Private NumericUpDown246 As System.Windows.Forms.NumericUpDown
    Private GroupBox247 As System.Windows.Forms.GroupBox
    Private CheckBox248 As System.Windows.Forms.CheckBox
    Private CheckBox249 As System.Windows.Forms.CheckBox
    Private TextBox250 As System.Windows.Forms.TextBox
    Private Label251 As System.Windows.Forms.Label
    Private Button252 As System.Windows.Forms.Button
    Private CheckBox253 As System.Windows.Forms.CheckBox
    Private CheckBox254 As System.Windows.Forms.CheckBox
    Private Label255 As System.Windows.Forms.Label
    Private TextBox256 As System.Windows.Forms.TextBox
    Private CheckBox257 As System.Windows.Forms.CheckBox
    Private GroupBox258 As System.Windows.Forms.GroupBox
    Private Button259 As System.Windows.Forms.Button
    Private GroupBox260 As System.Windows.Forms.GroupBox
    Private CheckBox261 As System.Windows.Forms.CheckBox
    Private CheckBox262 As System.Windows.Forms.CheckBox
    Private CheckBox263 As System.Windows.Forms.CheckBox
    Private CheckBox264 As System.Windows.Forms.CheckBox
    Private Button265 As System.Windows.Forms.Button
    Private CheckBox266 As System.Windows.Forms.CheckBox
    Private CheckBox267 As System.Windows.Forms.CheckBox
    Private CheckBox268 As System.Windows.Forms.CheckBox
    Private CheckBox269 As System.Windows.Forms.CheckBox
    Private GroupBox270 As System.Windows.Forms.GroupBox
    Private Button271 As System.Windows.Forms.Button
    Private Button272 As System.Windows.Forms.Button
    Private TextBox273 As System.Windows.Forms.TextBox
    Private Label274 As System.Windows.Forms.Label
    Private TextBox275 As System.Windows.Forms.TextBox
    Private Label276 As System.Windows.Forms.Label
    Private CheckBox277 As System.Windows.Forms.CheckBox
    Private Label278 As System.Windows.Forms.Label
    Private Label279 As System.Windows.Forms.Label
    Private CheckBox280 As System.Windows.Forms.CheckBox
    Private CheckBox281 As System.Windows.Forms.CheckBox
    Private CheckBox282 As System.Windows.Forms.CheckBox
    Private _isRefreshing As Boolean
    ''' <summary>
    ''' When a System.ComponentModel.Container is disposed, it also disposes every component that
    ''' was added to it.
    ''' </summary>
    Private Container284 As System.ComponentModel.IContainer
    Private Label285 As System.Windows.Forms.Label
    Private TextBox286 As System.Windows.Forms.TextBox
    Private GroupBox287 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' RadioButtons exclude each other per parent control, not per field name. Which ones turn each
    ''' other off depends on the container each is added to.
    ''' </summary>
    Private RadioButton288 As System.Windows.Forms.RadioButton
    Private RadioButton289 As System.Windows.Forms.RadioButton
    Private RadioButton290 As System.Windows.Forms.RadioButton
    Private Label291 As System.Windows.Forms.Label
    Private TextBox292 As System.Windows.Forms.TextBox
    Private Label293 As System.Windows.Forms.Label
    Private TextBox294 As System.Windows.Forms.TextBox
    Private Label295 As System.Windows.Forms.Label
    Private TextBox296 As System.Windows.Forms.TextBox
    Private Button297 As System.Windows.Forms.Button
    Private Button298 As System.Windows.Forms.Button
    Private Button299 As System.Windows.Forms.Button
    Private GroupBox300 As System.Windows.Forms.GroupBox
    Private CheckBox301 As System.Windows.Forms.CheckBox
    Private Button302 As System.Windows.Forms.Button
    ''' <summary>
    ''' Color only holds the user's new choice when ShowDialog returns OK. On Cancel it keeps its
    ''' earlier value.
    ''' </summary>
    Private ColorDialog303 As System.Windows.Forms.ColorDialog
    Private Button304 As System.Windows.Forms.Button
    Private GroupBox305 As System.Windows.Forms.GroupBox
    Private Panel306 As System.Windows.Forms.Panel
    Private FontDialog307 As System.Windows.Forms.FontDialog
    Private CheckBox308 As System.Windows.Forms.CheckBox
    Private Button309 As System.Windows.Forms.Button
    Private Button310 As System.Windows.Forms.Button
    Private Button311 As System.Windows.Forms.Button
    Private Button312 As System.Windows.Forms.Button
    Private Button313 As System.Windows.Forms.Button
    Private RadioButton314 As System.Windows.Forms.RadioButton
    Private RadioButton315 As System.Windows.Forms.RadioButton
    Private GroupBox316 As System.Windows.Forms.GroupBox
    Private GroupBox317 As System.Windows.Forms.GroupBox
    Private GroupBox318 As System.Windows.Forms.GroupBox
    Private Button319 As System.Windows.Forms.Button
    Private GroupBox320 As System.Windows.Forms.GroupBox
    Private GroupBox321 As System.Windows.Forms.GroupBox
    Private TextBox322 As System.Windows.Forms.TextBox
    Private TextBox323 As System.Windows.Forms.TextBox
    Private Label324 As System.Windows.Forms.Label
    Private Label325 As System.Windows.Forms.Label
    Private GroupBox326 As System.Windows.Forms.GroupBox
    Private Label327 As System.Windows.Forms.Label
    Private TextBox328 As System.Windows.Forms.TextBox
    Private ComboBox329 As System.Windows.Forms.ComboBox
    Private CheckBox330 As System.Windows.Forms.CheckBox
    Private CheckBox331 As System.Windows.Forms.CheckBox
    Private CheckBox332 As System.Windows.Forms.CheckBox
    Private CheckBox333 As System.Windows.Forms.CheckBox
    Private GroupBox334 As System.Windows.Forms.GroupBox
    Private Label335 As System.Windows.Forms.Label
    Private Label336 As System.Windows.Forms.Label
    Private Button337 As System.Windows.Forms.Button
    ''' <summary>
    ''' Assigning a new Image to a PictureBox does not dispose the previous image, so whoever
    ''' created that image still owns it.
    ''' </summary>
    Private TextBox338 As System.Windows.Forms.TextBox
    Private GroupBox339 As System.Windows.Forms.GroupBox
    Private GroupBox340 As System.Windows.Forms.GroupBox
    Private GroupBox341 As System.Windows.Forms.GroupBox
    Private GroupBox342 As System.Windows.Forms.GroupBox
    Private GroupBox343 As System.Windows.Forms.GroupBox
    Private GroupBox344 As System.Windows.Forms.GroupBox
    Private PictureBox345 As System.Windows.Forms.PictureBox
    Private Button346 As System.Windows.Forms.Button
    Private CheckBox347 As System.Windows.Forms.CheckBox
    Private CheckBox348 As System.Windows.Forms.CheckBox
    Private CheckBox349 As System.Windows.Forms.CheckBox
    Private Label350 As System.Windows.Forms.Label
    Private Button351 As System.Windows.Forms.Button
    Private Button352 As System.Windows.Forms.Button
    Private Button353 As System.Windows.Forms.Button
    Private ComboBox354 As System.Windows.Forms.ComboBox
    Private TextBox355 As TextBox
    ''' <summary>
    ''' FileName is only meaningful after ShowDialog returns OK. On Cancel it keeps whatever it held
    ''' before.
    ''' </summary>
    Private OpenFileDialog356 As OpenFileDialog
    Private RadioButton357 As RadioButton
    Private CheckBox358 As CheckBox
    Private Button359 As Button
    Private GroupBox360 As GroupBox
    Private Button361 As Button
    Private TextBox362 As TextBox
    Private Button363 As Button
    Private GroupBox364 As GroupBox
    Private Button365 As Button
    Private GroupBox366 As GroupBox
    Private Button367 As Button
    Private GroupBox368 As GroupBox
    Private TextBox369 As TextBox
    Private Button370 As Button
    Private SaveFileDialog371 As SaveFileDialog
    Private CheckBox372 As CheckBox
    Private CheckBox373 As CheckBox
    Private CheckBox374 As CheckBox
    Private CheckBox375 As CheckBox
    Private GroupBox376 As GroupBox
    Private Button377 As Button
    Private GroupBox378 As GroupBox
    Private GroupBox379 As GroupBox
    Private GroupBox380 As GroupBox
    ''' <summary>
    ''' ToolTip text is stored per control inside this ToolTip instance and is set through
    ''' SetToolTip, not as a property of the control.
    ''' </summary>
    Private ToolTip381 As ToolTip
    Private GroupBox382 As GroupBox
    Private TextBox384 As TextBox
    Private CheckBox385 As CheckBox
    Private Label386 As Label
    Private Label387 As Label
    Private TextBox388 As TextBox
    Private TextBox389 As TextBox
    Private GroupBox390 As GroupBox
    Private CheckBox391 As CheckBox
    Private GroupBox392 As GroupBox
    Private TextBox393 As TextBox
    Private Button394 As Button
    Private Button395 As Button
    Private Button396 As Button
    Private Button397 As Button
    Private Button398 As Button
    Private Button399 As Button
    Private Button400 As Button
    Private Button401 As Button
    Private Button402 As Button
    Private Button403 As Button
    Private Button1 As Button
    Private Button2 As Button
    Private Button32 As Button
    Private Button4 As Button
    Private Button408 As Button
    Private Button409 As Button
    Private Button410 As Button
    Private Button411 As Button
    Private Button412 As Button
    Private Button10 As Button
    Private Button11 As Button
    Private Button122 As Button
    Private Button132 As Button
    Private Button142 As Button
    Private Button15 As Button
    Private Button16 As Button
    Private Button17 As Button
    Private Button182 As Button
    Private Button19 As Button
    Private Label1 As Label
    Private Label2 As Label
    Private Label3 As Label
    Private Label4 As Label
    Private Label427 As Label
    Private Label428 As Label
    Private Label429 As Label
    Private Label430 As Label
    Private Label431 As Label
    Private Button20 As Button
    Private Button212 As Button
    Private Button22 As Button
    Private Label10 As Label
    Private Label11 As Label
    Private Label12 As Label
    Private Label13 As Label
    Private Button23 As Button
    Private Button440 As Button
    Private Button441 As Button
    Private Button442 As Button
    Private Button443 As Button
    Private Button444 As Button
    Private Button445 As Button
    Private Button446 As Button
    Private Button447 As Button
    Private Label448 As Label
    Private Label449 As Label
    Private Label450 As Label
    Private Label451 As Label
    Private Label452 As Label
    Private Label453 As Label
    Private Label454 As Label
    Private Button455 As Button
    Private Button456 As Button
    Private Button457 As Button
    Private GroupBox458 As GroupBox
    Private GroupBox459 As GroupBox
    ''' <summary>
    ''' Value must lie between Minimum and Maximum, which are 0 and 10 by default. A value outside
    ''' that range throws ArgumentOutOfRangeException rather than being clamped.
    ''' </summary>
    Private TrackBar460 As TrackBar
    Private GroupBox461 As GroupBox
    Private RadioButton462 As RadioButton
    Private ComboBox463 As ComboBox
    Private Label464 As Label
    Private Label466 As Label
    Private ComboBox467 As ComboBox
    Private CheckBox468 As CheckBox
    Private PictureBox469 As PictureBox
    Private PictureBox470 As PictureBox
    Private RadioButton471 As RadioButton
    Private RadioButton472 As RadioButton
    Private Label482 As Label
    Private GroupBox485 As GroupBox
    Private GroupBox486 As GroupBox
    Private GroupBox487 As GroupBox
    Private GroupBox488 As GroupBox
    Private GroupBox489 As GroupBox
    Private GroupBox490 As GroupBox
    Private GroupBox491 As GroupBox
    Private GroupBox492 As GroupBox
    Private GroupBox493 As GroupBox
    Private GroupBox494 As GroupBox
    Private GroupBox495 As GroupBox
    Private GroupBox496 As GroupBox
    Private CheckBox499 As CheckBox
    Private GroupBox500 As GroupBox
    Private CheckBox501 As CheckBox
    Private GroupBox502 As GroupBox
    Private CheckBox504 As CheckBox
    Private CheckBox505 As CheckBox
    Private CheckBox506 As CheckBox
    Private CheckBox507 As CheckBox
    Private PictureBox508 As PictureBox
    Private PictureBox509 As PictureBox
    Private InputTextBox2 As TextBox
    Private ComboBox512 As ComboBox
    ''' <summary>
    ''' Integer fields start at 0. Under default project settings, Integer arithmetic throws
    ''' OverflowException when a result passes Integer.MaxValue, which is 2,147,483,647.
    ''' </summary>
    Private Int691 As Integer
    Private Flag692 As Boolean
    Private Flag693 As Boolean
    ''' <summary>
    ''' Size and Point are structures, so assigning one to a control's Size or Location copies it.
    ''' Changing these fields afterwards does not move or resize anything. Until assigned they equal
    ''' Size.Empty and Point.Empty, which are 0 by 0 and (0, 0).
    ''' </summary>
    Private Size694 As System.Drawing.Size
    Private Size695 As System.Drawing.Size
    Private Size696 As System.Drawing.Size
    Private Size697 As System.Drawing.Size
    Private Size698 As System.Drawing.Size
    Private Point699 As System.Drawing.Point
    Private Point700 As System.Drawing.Point
    Private Point701 As System.Drawing.Point
    Private Point702 As System.Drawing.Point
    Private Point703 As System.Drawing.Point
    ''' <summary>
    ''' Nothing until assigned. Reading Length or any element before then throws
    ''' NullReferenceException.
    ''' </summary>
    Private IntArray704 As Integer()
    Private Int705 As Integer
    Private Flag706 As Boolean
    ''' <summary>
    ''' A Font cannot be changed once created, so a different size or style needs a new Font, for
    ''' example New Font(f.FontFamily, 12, FontStyle.Bold). Fonts hold GDI handles and implement
    ''' IDisposable.
    ''' </summary>
    Private Font707 As Font
    Private Font708 As Font
    ''' <summary>
    ''' MethodInvoker is a delegate for a Sub with no parameters. That is the shape Control.Invoke
    ''' and BeginInvoke accept for running code on the thread that owns the form's handle. Invoking
    ''' it while it is Nothing throws NullReferenceException.
    ''' </summary>
    Private MethodInvoker709 As MethodInvoker
    ''' <summary>
    ''' A Graphics object belongs to the surface and moment it was created for. The one passed to a
    ''' Paint handler is disposed by Windows Forms when the handler returns.
    ''' </summary>
    Private Graphics710 As Graphics
    ''' <summary>
    ''' Brushes taken from the shared Brushes class are owned by the system and must not be
    ''' disposed. Brushes created with New, such as a SolidBrush, must be disposed by their creator.
    ''' </summary>
    Private Brush711 As Brush
    Private Object712 As Object

End Class
