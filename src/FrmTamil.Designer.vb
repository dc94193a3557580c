<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmTamil
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.TextBox449 = New System.Windows.Forms.TextBox()
        Me.TextBox450 = New System.Windows.Forms.TextBox()
        Me.TextBox451 = New System.Windows.Forms.TextBox()
        Me.TextBox452 = New System.Windows.Forms.TextBox()
        Me.TextBox453 = New System.Windows.Forms.TextBox()
        Me.TextBox454 = New System.Windows.Forms.TextBox()
        Me.TextBox455 = New System.Windows.Forms.TextBox()
        Me.TextBox456 = New System.Windows.Forms.TextBox()
        Me.TextBox457 = New System.Windows.Forms.TextBox()
        Me.TextBox458 = New System.Windows.Forms.TextBox()
        Me.TextBox459 = New System.Windows.Forms.TextBox()
        Me.TextBox460 = New System.Windows.Forms.TextBox()
        Me.TextBox461 = New System.Windows.Forms.TextBox()
        Me.TextBox462 = New System.Windows.Forms.TextBox()
        Me.TextBox323 = New System.Windows.Forms.TextBox()
        Me.TextBox324 = New System.Windows.Forms.TextBox()
        Me.TextBox325 = New System.Windows.Forms.TextBox()
        Me.TextBox326 = New System.Windows.Forms.TextBox()
        Me.TextBox327 = New System.Windows.Forms.TextBox()
        Me.TextBox328 = New System.Windows.Forms.TextBox()
        Me.TextBox329 = New System.Windows.Forms.TextBox()
        Me.TextBox330 = New System.Windows.Forms.TextBox()
        Me.TextBox331 = New System.Windows.Forms.TextBox()
        Me.TextBox332 = New System.Windows.Forms.TextBox()
        Me.TextBox333 = New System.Windows.Forms.TextBox()
        Me.TextBox334 = New System.Windows.Forms.TextBox()
        Me.TextBox335 = New System.Windows.Forms.TextBox()
        Me.TextBox336 = New System.Windows.Forms.TextBox()
        Me.TextBox337 = New System.Windows.Forms.TextBox()
        Me.TextBox338 = New System.Windows.Forms.TextBox()
        Me.TextBox339 = New System.Windows.Forms.TextBox()
        Me.TextBox340 = New System.Windows.Forms.TextBox()
        Me.TextBox341 = New System.Windows.Forms.TextBox()
        Me.TextBox342 = New System.Windows.Forms.TextBox()
        Me.TextBox343 = New System.Windows.Forms.TextBox()
        Me.TextBox344 = New System.Windows.Forms.TextBox()
        Me.TextBox345 = New System.Windows.Forms.TextBox()
        Me.TextBox346 = New System.Windows.Forms.TextBox()
        Me.TextBox347 = New System.Windows.Forms.TextBox()
        Me.TextBox348 = New System.Windows.Forms.TextBox()
        Me.TextBox349 = New System.Windows.Forms.TextBox()
        Me.TextBox350 = New System.Windows.Forms.TextBox()
        Me.TextBox351 = New System.Windows.Forms.TextBox()
        Me.TextBox352 = New System.Windows.Forms.TextBox()
        Me.TextBox353 = New System.Windows.Forms.TextBox()
        Me.TextBox354 = New System.Windows.Forms.TextBox()
        Me.TextBox355 = New System.Windows.Forms.TextBox()
        Me.TextBox356 = New System.Windows.Forms.TextBox()
        Me.TextBox357 = New System.Windows.Forms.TextBox()
        Me.TextBox358 = New System.Windows.Forms.TextBox()
        Me.TextBox359 = New System.Windows.Forms.TextBox()
        Me.TextBox360 = New System.Windows.Forms.TextBox()
        Me.TextBox361 = New System.Windows.Forms.TextBox()
        Me.TextBox362 = New System.Windows.Forms.TextBox()
        Me.TextBox363 = New System.Windows.Forms.TextBox()
        Me.TextBox364 = New System.Windows.Forms.TextBox()
        Me.TextBox365 = New System.Windows.Forms.TextBox()
        Me.TextBox366 = New System.Windows.Forms.TextBox()
        Me.TextBox367 = New System.Windows.Forms.TextBox()
        Me.TextBox368 = New System.Windows.Forms.TextBox()
        Me.TextBox369 = New System.Windows.Forms.TextBox()
        Me.TextBox370 = New System.Windows.Forms.TextBox()
        Me.TextBox371 = New System.Windows.Forms.TextBox()
        Me.TextBox372 = New System.Windows.Forms.TextBox()
        Me.TextBox373 = New System.Windows.Forms.TextBox()
        Me.TextBox374 = New System.Windows.Forms.TextBox()
        Me.TextBox375 = New System.Windows.Forms.TextBox()
        Me.TextBox376 = New System.Windows.Forms.TextBox()
        Me.TextBox377 = New System.Windows.Forms.TextBox()
        Me.TextBox378 = New System.Windows.Forms.TextBox()
        Me.TextBox379 = New System.Windows.Forms.TextBox()
        Me.TextBox380 = New System.Windows.Forms.TextBox()
        Me.TextBox381 = New System.Windows.Forms.TextBox()
        Me.TextBox382 = New System.Windows.Forms.TextBox()
        Me.TextBox383 = New System.Windows.Forms.TextBox()
        Me.TextBox384 = New System.Windows.Forms.TextBox()
        Me.TextBox385 = New System.Windows.Forms.TextBox()
        Me.TextBox386 = New System.Windows.Forms.TextBox()
        Me.TextBox387 = New System.Windows.Forms.TextBox()
        Me.TextBox388 = New System.Windows.Forms.TextBox()
        Me.TextBox389 = New System.Windows.Forms.TextBox()
        Me.TextBox390 = New System.Windows.Forms.TextBox()
        Me.TextBox391 = New System.Windows.Forms.TextBox()
        Me.TextBox392 = New System.Windows.Forms.TextBox()
        Me.TextBox393 = New System.Windows.Forms.TextBox()
        Me.TextBox394 = New System.Windows.Forms.TextBox()
        Me.TextBox395 = New System.Windows.Forms.TextBox()
        Me.TextBox396 = New System.Windows.Forms.TextBox()
        Me.TextBox397 = New System.Windows.Forms.TextBox()
        Me.TextBox398 = New System.Windows.Forms.TextBox()
        Me.TextBox399 = New System.Windows.Forms.TextBox()
        Me.TextBox400 = New System.Windows.Forms.TextBox()
        Me.TextBox401 = New System.Windows.Forms.TextBox()
        Me.TextBox402 = New System.Windows.Forms.TextBox()
        Me.TextBox403 = New System.Windows.Forms.TextBox()
        Me.TextBox404 = New System.Windows.Forms.TextBox()
        Me.TextBox405 = New System.Windows.Forms.TextBox()
        Me.TextBox406 = New System.Windows.Forms.TextBox()
        Me.TextBox407 = New System.Windows.Forms.TextBox()
        Me.TextBox408 = New System.Windows.Forms.TextBox()
        Me.TextBox409 = New System.Windows.Forms.TextBox()
        Me.TextBox410 = New System.Windows.Forms.TextBox()
        Me.TextBox411 = New System.Windows.Forms.TextBox()
        Me.TextBox412 = New System.Windows.Forms.TextBox()
        Me.TextBox413 = New System.Windows.Forms.TextBox()
        Me.TextBox414 = New System.Windows.Forms.TextBox()
        Me.TextBox415 = New System.Windows.Forms.TextBox()
        Me.TextBox416 = New System.Windows.Forms.TextBox()
        Me.TextBox417 = New System.Windows.Forms.TextBox()
        Me.TextBox418 = New System.Windows.Forms.TextBox()
        Me.TextBox419 = New System.Windows.Forms.TextBox()
        Me.TextBox420 = New System.Windows.Forms.TextBox()
        Me.TextBox421 = New System.Windows.Forms.TextBox()
        Me.TextBox422 = New System.Windows.Forms.TextBox()
        Me.TextBox423 = New System.Windows.Forms.TextBox()
        Me.TextBox424 = New System.Windows.Forms.TextBox()
        Me.TextBox425 = New System.Windows.Forms.TextBox()
        Me.TextBox426 = New System.Windows.Forms.TextBox()
        Me.TextBox427 = New System.Windows.Forms.TextBox()
        Me.TextBox428 = New System.Windows.Forms.TextBox()
        Me.TextBox429 = New System.Windows.Forms.TextBox()
        Me.TextBox430 = New System.Windows.Forms.TextBox()
        Me.TextBox431 = New System.Windows.Forms.TextBox()
        Me.TextBox432 = New System.Windows.Forms.TextBox()
        Me.TextBox433 = New System.Windows.Forms.TextBox()
        Me.TextBox434 = New System.Windows.Forms.TextBox()
        Me.TextBox435 = New System.Windows.Forms.TextBox()
        Me.TextBox436 = New System.Windows.Forms.TextBox()
        Me.TextBox437 = New System.Windows.Forms.TextBox()
        Me.TextBox438 = New System.Windows.Forms.TextBox()
        Me.TextBox439 = New System.Windows.Forms.TextBox()
        Me.TextBox440 = New System.Windows.Forms.TextBox()
        Me.TextBox441 = New System.Windows.Forms.TextBox()
        Me.TextBox442 = New System.Windows.Forms.TextBox()
        Me.TextBox443 = New System.Windows.Forms.TextBox()
        Me.TextBox444 = New System.Windows.Forms.TextBox()
        Me.TextBox445 = New System.Windows.Forms.TextBox()
        Me.TextBox446 = New System.Windows.Forms.TextBox()
        Me.TextBox447 = New System.Windows.Forms.TextBox()
        Me.TextBox448 = New System.Windows.Forms.TextBox()
        Me.TextBox300 = New System.Windows.Forms.TextBox()
        Me.TextBox301 = New System.Windows.Forms.TextBox()
        Me.TextBox302 = New System.Windows.Forms.TextBox()
        Me.TextBox303 = New System.Windows.Forms.TextBox()
        Me.TextBox304 = New System.Windows.Forms.TextBox()
        Me.TextBox305 = New System.Windows.Forms.TextBox()
        Me.TextBox306 = New System.Windows.Forms.TextBox()
        Me.TextBox307 = New System.Windows.Forms.TextBox()
        Me.TextBox308 = New System.Windows.Forms.TextBox()
        Me.TextBox309 = New System.Windows.Forms.TextBox()
        Me.TextBox310 = New System.Windows.Forms.TextBox()
        Me.TextBox311 = New System.Windows.Forms.TextBox()
        Me.TextBox312 = New System.Windows.Forms.TextBox()
        Me.TextBox313 = New System.Windows.Forms.TextBox()
        Me.TextBox314 = New System.Windows.Forms.TextBox()
        Me.TextBox315 = New System.Windows.Forms.TextBox()
        Me.TextBox316 = New System.Windows.Forms.TextBox()
        Me.TextBox317 = New System.Windows.Forms.TextBox()
        Me.TextBox318 = New System.Windows.Forms.TextBox()
        Me.TextBox319 = New System.Windows.Forms.TextBox()
        Me.TextBox320 = New System.Windows.Forms.TextBox()
        Me.TextBox321 = New System.Windows.Forms.TextBox()
        Me.TextBox322 = New System.Windows.Forms.TextBox()
        Me.TextBox261 = New System.Windows.Forms.TextBox()
        Me.TextBox262 = New System.Windows.Forms.TextBox()
        Me.TextBox263 = New System.Windows.Forms.TextBox()
        Me.TextBox264 = New System.Windows.Forms.TextBox()
        Me.TextBox265 = New System.Windows.Forms.TextBox()
        Me.TextBox266 = New System.Windows.Forms.TextBox()
        Me.TextBox267 = New System.Windows.Forms.TextBox()
        Me.TextBox268 = New System.Windows.Forms.TextBox()
        Me.TextBox269 = New System.Windows.Forms.TextBox()
        Me.TextBox270 = New System.Windows.Forms.TextBox()
        Me.TextBox271 = New System.Windows.Forms.TextBox()
        Me.TextBox272 = New System.Windows.Forms.TextBox()
        Me.TextBox273 = New System.Windows.Forms.TextBox()
        Me.TextBox274 = New System.Windows.Forms.TextBox()
        Me.TextBox275 = New System.Windows.Forms.TextBox()
        Me.TextBox276 = New System.Windows.Forms.TextBox()
        Me.TextBox277 = New System.Windows.Forms.TextBox()
        Me.TextBox278 = New System.Windows.Forms.TextBox()
        Me.TextBox279 = New System.Windows.Forms.TextBox()
        Me.TextBox280 = New System.Windows.Forms.TextBox()
        Me.TextBox281 = New System.Windows.Forms.TextBox()
        Me.TextBox282 = New System.Windows.Forms.TextBox()
        Me.TextBox283 = New System.Windows.Forms.TextBox()
        Me.TextBox284 = New System.Windows.Forms.TextBox()
        Me.TextBox285 = New System.Windows.Forms.TextBox()
        Me.TextBox286 = New System.Windows.Forms.TextBox()
        Me.TextBox287 = New System.Windows.Forms.TextBox()
        Me.TextBox288 = New System.Windows.Forms.TextBox()
        Me.TextBox289 = New System.Windows.Forms.TextBox()
        Me.TextBox290 = New System.Windows.Forms.TextBox()
        Me.TextBox291 = New System.Windows.Forms.TextBox()
        Me.TextBox292 = New System.Windows.Forms.TextBox()
        Me.TextBox293 = New System.Windows.Forms.TextBox()
        Me.Txt1 = New System.Windows.Forms.TextBox()
        Me.TextBox295 = New System.Windows.Forms.TextBox()
        Me.TextBox296 = New System.Windows.Forms.TextBox()
        Me.Txt0 = New System.Windows.Forms.TextBox()
        Me.TextBox298 = New System.Windows.Forms.TextBox()
        Me.TextBox299 = New System.Windows.Forms.TextBox()
        Me.TextBox241 = New System.Windows.Forms.TextBox()
        Me.TextBox242 = New System.Windows.Forms.TextBox()
        Me.TextBox243 = New System.Windows.Forms.TextBox()
        Me.TextBox244 = New System.Windows.Forms.TextBox()
        Me.TextBox245 = New System.Windows.Forms.TextBox()
        Me.TextBox246 = New System.Windows.Forms.TextBox()
        Me.TextBox247 = New System.Windows.Forms.TextBox()
        Me.TextBox248 = New System.Windows.Forms.TextBox()
        Me.TextBox249 = New System.Windows.Forms.TextBox()
        Me.TextBox250 = New System.Windows.Forms.TextBox()
        Me.TextBox251 = New System.Windows.Forms.TextBox()
        Me.TextBox252 = New System.Windows.Forms.TextBox()
        Me.TextBox253 = New System.Windows.Forms.TextBox()
        Me.TextBox254 = New System.Windows.Forms.TextBox()
        Me.TextBox255 = New System.Windows.Forms.TextBox()
        Me.TextBox256 = New System.Windows.Forms.TextBox()
        Me.TextBox257 = New System.Windows.Forms.TextBox()
        Me.TextBox258 = New System.Windows.Forms.TextBox()
        Me.TextBox259 = New System.Windows.Forms.TextBox()
        Me.TextBox260 = New System.Windows.Forms.TextBox()
        Me.TextBox121 = New System.Windows.Forms.TextBox()
        Me.TextBox122 = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TextBox123 = New System.Windows.Forms.TextBox()
        Me.TextBox124 = New System.Windows.Forms.TextBox()
        Me.TextBox125 = New System.Windows.Forms.TextBox()
        Me.TextBox126 = New System.Windows.Forms.TextBox()
        Me.TextBox127 = New System.Windows.Forms.TextBox()
        Me.TextBox128 = New System.Windows.Forms.TextBox()
        Me.TextBox129 = New System.Windows.Forms.TextBox()
        Me.TextBox130 = New System.Windows.Forms.TextBox()
        Me.TextBox131 = New System.Windows.Forms.TextBox()
        Me.TextBox132 = New System.Windows.Forms.TextBox()
        Me.TextBox133 = New System.Windows.Forms.TextBox()
        Me.TextBox134 = New System.Windows.Forms.TextBox()
        Me.TextBox135 = New System.Windows.Forms.TextBox()
        Me.TextBox136 = New System.Windows.Forms.TextBox()
        Me.TextBox137 = New System.Windows.Forms.TextBox()
        Me.TextBox138 = New System.Windows.Forms.TextBox()
        Me.TextBox139 = New System.Windows.Forms.TextBox()
        Me.TextBox140 = New System.Windows.Forms.TextBox()
        Me.TextBox141 = New System.Windows.Forms.TextBox()
        Me.TextBox142 = New System.Windows.Forms.TextBox()
        Me.TextBox143 = New System.Windows.Forms.TextBox()
        Me.TextBox144 = New System.Windows.Forms.TextBox()
        Me.TextBox145 = New System.Windows.Forms.TextBox()
        Me.TextBox146 = New System.Windows.Forms.TextBox()
        Me.TextBox147 = New System.Windows.Forms.TextBox()
        Me.TextBox148 = New System.Windows.Forms.TextBox()
        Me.TextBox149 = New System.Windows.Forms.TextBox()
        Me.TextBox150 = New System.Windows.Forms.TextBox()
        Me.TextBox151 = New System.Windows.Forms.TextBox()
        Me.TextBox152 = New System.Windows.Forms.TextBox()
        Me.TextBox153 = New System.Windows.Forms.TextBox()
        Me.TextBox154 = New System.Windows.Forms.TextBox()
        Me.TextBox155 = New System.Windows.Forms.TextBox()
        Me.TextBox156 = New System.Windows.Forms.TextBox()
        Me.TextBox157 = New System.Windows.Forms.TextBox()
        Me.TextBox158 = New System.Windows.Forms.TextBox()
        Me.TextBox159 = New System.Windows.Forms.TextBox()
        Me.TextBox160 = New System.Windows.Forms.TextBox()
        Me.TextBox161 = New System.Windows.Forms.TextBox()
        Me.TextBox162 = New System.Windows.Forms.TextBox()
        Me.TextBox163 = New System.Windows.Forms.TextBox()
        Me.TextBox164 = New System.Windows.Forms.TextBox()
        Me.TextBox165 = New System.Windows.Forms.TextBox()
        Me.TextBox166 = New System.Windows.Forms.TextBox()
        Me.TextBox167 = New System.Windows.Forms.TextBox()
        Me.TextBox168 = New System.Windows.Forms.TextBox()
        Me.TextBox169 = New System.Windows.Forms.TextBox()
        Me.TextBox170 = New System.Windows.Forms.TextBox()
        Me.TextBox171 = New System.Windows.Forms.TextBox()
        Me.TextBox172 = New System.Windows.Forms.TextBox()
        Me.TextBox173 = New System.Windows.Forms.TextBox()
        Me.TextBox174 = New System.Windows.Forms.TextBox()
        Me.TextBox175 = New System.Windows.Forms.TextBox()
        Me.TextBox176 = New System.Windows.Forms.TextBox()
        Me.TextBox177 = New System.Windows.Forms.TextBox()
        Me.TextBox178 = New System.Windows.Forms.TextBox()
        Me.TextBox179 = New System.Windows.Forms.TextBox()
        Me.TextBox180 = New System.Windows.Forms.TextBox()
        Me.TextBox181 = New System.Windows.Forms.TextBox()
        Me.TextBox182 = New System.Windows.Forms.TextBox()
        Me.TextBox183 = New System.Windows.Forms.TextBox()
        Me.TextBox184 = New System.Windows.Forms.TextBox()
        Me.TextBox185 = New System.Windows.Forms.TextBox()
        Me.TextBox186 = New System.Windows.Forms.TextBox()
        Me.TextBox187 = New System.Windows.Forms.TextBox()
        Me.TextBox188 = New System.Windows.Forms.TextBox()
        Me.TextBox189 = New System.Windows.Forms.TextBox()
        Me.TextBox190 = New System.Windows.Forms.TextBox()
        Me.TextBox191 = New System.Windows.Forms.TextBox()
        Me.TextBox192 = New System.Windows.Forms.TextBox()
        Me.TextBox193 = New System.Windows.Forms.TextBox()
        Me.TextBox194 = New System.Windows.Forms.TextBox()
        Me.TextBox195 = New System.Windows.Forms.TextBox()
        Me.TextBox196 = New System.Windows.Forms.TextBox()
        Me.TextBox197 = New System.Windows.Forms.TextBox()
        Me.TextBox198 = New System.Windows.Forms.TextBox()
        Me.TextBox199 = New System.Windows.Forms.TextBox()
        Me.TextBox200 = New System.Windows.Forms.TextBox()
        Me.TextBox201 = New System.Windows.Forms.TextBox()
        Me.TextBox202 = New System.Windows.Forms.TextBox()
        Me.TextBox203 = New System.Windows.Forms.TextBox()
        Me.TextBox204 = New System.Windows.Forms.TextBox()
        Me.TextBox205 = New System.Windows.Forms.TextBox()
        Me.TextBox206 = New System.Windows.Forms.TextBox()
        Me.TextBox207 = New System.Windows.Forms.TextBox()
        Me.TextBox208 = New System.Windows.Forms.TextBox()
        Me.TextBox209 = New System.Windows.Forms.TextBox()
        Me.TextBox210 = New System.Windows.Forms.TextBox()
        Me.TextBox211 = New System.Windows.Forms.TextBox()
        Me.TextBox212 = New System.Windows.Forms.TextBox()
        Me.TextBox213 = New System.Windows.Forms.TextBox()
        Me.TextBox214 = New System.Windows.Forms.TextBox()
        Me.TextBox215 = New System.Windows.Forms.TextBox()
        Me.TextBox216 = New System.Windows.Forms.TextBox()
        Me.TextBox217 = New System.Windows.Forms.TextBox()
        Me.TextBox218 = New System.Windows.Forms.TextBox()
        Me.TextBox219 = New System.Windows.Forms.TextBox()
        Me.TextBox220 = New System.Windows.Forms.TextBox()
        Me.TextBox221 = New System.Windows.Forms.TextBox()
        Me.TextBox222 = New System.Windows.Forms.TextBox()
        Me.TextBox223 = New System.Windows.Forms.TextBox()
        Me.TextBox224 = New System.Windows.Forms.TextBox()
        Me.TextBox225 = New System.Windows.Forms.TextBox()
        Me.TextBox226 = New System.Windows.Forms.TextBox()
        Me.TextBox227 = New System.Windows.Forms.TextBox()
        Me.TextBox228 = New System.Windows.Forms.TextBox()
        Me.TextBox229 = New System.Windows.Forms.TextBox()
        Me.TextBox230 = New System.Windows.Forms.TextBox()
        Me.TextBox231 = New System.Windows.Forms.TextBox()
        Me.TextBox232 = New System.Windows.Forms.TextBox()
        Me.TextBox233 = New System.Windows.Forms.TextBox()
        Me.TextBox234 = New System.Windows.Forms.TextBox()
        Me.TextBox235 = New System.Windows.Forms.TextBox()
        Me.TextBox236 = New System.Windows.Forms.TextBox()
        Me.TextBox237 = New System.Windows.Forms.TextBox()
        Me.TextBox238 = New System.Windows.Forms.TextBox()
        Me.TextBox239 = New System.Windows.Forms.TextBox()
        Me.TextBox240 = New System.Windows.Forms.TextBox()
        Me.TextBox101 = New System.Windows.Forms.TextBox()
        Me.TextBox102 = New System.Windows.Forms.TextBox()
        Me.lblTamilColourName = New System.Windows.Forms.Label()
        Me.TextBox103 = New System.Windows.Forms.TextBox()
        Me.TextBox104 = New System.Windows.Forms.TextBox()
        Me.TextBox105 = New System.Windows.Forms.TextBox()
        Me.TextBox106 = New System.Windows.Forms.TextBox()
        Me.TextBox107 = New System.Windows.Forms.TextBox()
        Me.TextBox108 = New System.Windows.Forms.TextBox()
        Me.TextBox109 = New System.Windows.Forms.TextBox()
        Me.TextBox110 = New System.Windows.Forms.TextBox()
        Me.TextBox111 = New System.Windows.Forms.TextBox()
        Me.TextBox112 = New System.Windows.Forms.TextBox()
        Me.TextBox113 = New System.Windows.Forms.TextBox()
        Me.TextBox114 = New System.Windows.Forms.TextBox()
        Me.TextBox115 = New System.Windows.Forms.TextBox()
        Me.TextBox116 = New System.Windows.Forms.TextBox()
        Me.TextBox117 = New System.Windows.Forms.TextBox()
        Me.TextBox118 = New System.Windows.Forms.TextBox()
        Me.TextBox119 = New System.Windows.Forms.TextBox()
        Me.TextBox120 = New System.Windows.Forms.TextBox()
        Me.TextBox81 = New System.Windows.Forms.TextBox()
        Me.TextBox82 = New System.Windows.Forms.TextBox()
        Me.TextBox83 = New System.Windows.Forms.TextBox()
        Me.TextBox84 = New System.Windows.Forms.TextBox()
        Me.TextBox85 = New System.Windows.Forms.TextBox()
        Me.TextBox86 = New System.Windows.Forms.TextBox()
        Me.TextBox87 = New System.Windows.Forms.TextBox()
        Me.TextBox88 = New System.Windows.Forms.TextBox()
        Me.TextBox89 = New System.Windows.Forms.TextBox()
        Me.TextBox90 = New System.Windows.Forms.TextBox()
        Me.TextBox91 = New System.Windows.Forms.TextBox()
        Me.TextBox92 = New System.Windows.Forms.TextBox()
        Me.TextBox93 = New System.Windows.Forms.TextBox()
        Me.TextBox94 = New System.Windows.Forms.TextBox()
        Me.TextBox95 = New System.Windows.Forms.TextBox()
        Me.TextBox96 = New System.Windows.Forms.TextBox()
        Me.TextBox97 = New System.Windows.Forms.TextBox()
        Me.TextBox98 = New System.Windows.Forms.TextBox()
        Me.TextBox99 = New System.Windows.Forms.TextBox()
        Me.TextBox100 = New System.Windows.Forms.TextBox()
        Me.TextBox61 = New System.Windows.Forms.TextBox()
        Me.TextBox62 = New System.Windows.Forms.TextBox()
        Me.TextBox63 = New System.Windows.Forms.TextBox()
        Me.TextBox64 = New System.Windows.Forms.TextBox()
        Me.TextBox65 = New System.Windows.Forms.TextBox()
        Me.TextBox66 = New System.Windows.Forms.TextBox()
        Me.TextBox67 = New System.Windows.Forms.TextBox()
        Me.TextBox68 = New System.Windows.Forms.TextBox()
        Me.TextBox69 = New System.Windows.Forms.TextBox()
        Me.TextBox70 = New System.Windows.Forms.TextBox()
        Me.TextBox53 = New System.Windows.Forms.TextBox()
        Me.TextBox54 = New System.Windows.Forms.TextBox()
        Me.TextBox55 = New System.Windows.Forms.TextBox()
        Me.TextBox56 = New System.Windows.Forms.TextBox()
        Me.TextBox57 = New System.Windows.Forms.TextBox()
        Me.TextBox58 = New System.Windows.Forms.TextBox()
        Me.TextBox59 = New System.Windows.Forms.TextBox()
        Me.TextBox60 = New System.Windows.Forms.TextBox()
        Me.TextBox21 = New System.Windows.Forms.TextBox()
        Me.TextBox22 = New System.Windows.Forms.TextBox()
        Me.TextBox23 = New System.Windows.Forms.TextBox()
        Me.TextBox24 = New System.Windows.Forms.TextBox()
        Me.TextBox25 = New System.Windows.Forms.TextBox()
        Me.TextBox26 = New System.Windows.Forms.TextBox()
        Me.TextBox27 = New System.Windows.Forms.TextBox()
        Me.TextBox28 = New System.Windows.Forms.TextBox()
        Me.TextBox29 = New System.Windows.Forms.TextBox()
        Me.TextBox30 = New System.Windows.Forms.TextBox()
        Me.TextBox31 = New System.Windows.Forms.TextBox()
        Me.TextBox32 = New System.Windows.Forms.TextBox()
        Me.TextBox33 = New System.Windows.Forms.TextBox()
        Me.TextBox34 = New System.Windows.Forms.TextBox()
        Me.TextBox35 = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TextBox71 = New System.Windows.Forms.TextBox()
        Me.TextBox72 = New System.Windows.Forms.TextBox()
        Me.TextBox73 = New System.Windows.Forms.TextBox()
        Me.TextBox74 = New System.Windows.Forms.TextBox()
        Me.TextBox75 = New System.Windows.Forms.TextBox()
        Me.TextBox76 = New System.Windows.Forms.TextBox()
        Me.TextBox77 = New System.Windows.Forms.TextBox()
        Me.TextBox78 = New System.Windows.Forms.TextBox()
        Me.TextBox79 = New System.Windows.Forms.TextBox()
        Me.TextBox80 = New System.Windows.Forms.TextBox()
        Me.TextBox41 = New System.Windows.Forms.TextBox()
        Me.TextBox42 = New System.Windows.Forms.TextBox()
        Me.TextBox43 = New System.Windows.Forms.TextBox()
        Me.TextBox44 = New System.Windows.Forms.TextBox()
        Me.TextBox45 = New System.Windows.Forms.TextBox()
        Me.TextBox46 = New System.Windows.Forms.TextBox()
        Me.TextBox47 = New System.Windows.Forms.TextBox()
        Me.TextBox48 = New System.Windows.Forms.TextBox()
        Me.TextBox49 = New System.Windows.Forms.TextBox()
        Me.TextBox50 = New System.Windows.Forms.TextBox()
        Me.TextBox51 = New System.Windows.Forms.TextBox()
        Me.TextBox52 = New System.Windows.Forms.TextBox()
        Me.TextBox36 = New System.Windows.Forms.TextBox()
        Me.TextBox37 = New System.Windows.Forms.TextBox()
        Me.TextBox38 = New System.Windows.Forms.TextBox()
        Me.TextBox39 = New System.Windows.Forms.TextBox()
        Me.TextBox40 = New System.Windows.Forms.TextBox()
        Me.TextBox20 = New System.Windows.Forms.TextBox()
        Me.TextBox19 = New System.Windows.Forms.TextBox()
        Me.TextBox18 = New System.Windows.Forms.TextBox()
        Me.TextBox17 = New System.Windows.Forms.TextBox()
        Me.TextBox16 = New System.Windows.Forms.TextBox()
        Me.TextBox15 = New System.Windows.Forms.TextBox()
        Me.TextBox14 = New System.Windows.Forms.TextBox()
        Me.TextBox13 = New System.Windows.Forms.TextBox()
        Me.TextBox12 = New System.Windows.Forms.TextBox()
        Me.TextBox11 = New System.Windows.Forms.TextBox()
        Me.TextBox10 = New System.Windows.Forms.TextBox()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TxtTamilColourName = New System.Windows.Forms.TextBox()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TextBox449
        '
        Me.TextBox449.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox449.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox449.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox449.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox449.ForeColor = System.Drawing.Color.Black
        Me.TextBox449.Location = New System.Drawing.Point(2, 578)
        Me.TextBox449.Name = "TextBox449"
        Me.TextBox449.ReadOnly = True
        Me.TextBox449.Size = New System.Drawing.Size(35, 25)
        Me.TextBox449.TabIndex = 562
        Me.TextBox449.Text = "."
        Me.TextBox449.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox450
        '
        Me.TextBox450.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox450.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox450.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox450.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox450.ForeColor = System.Drawing.Color.Black
        Me.TextBox450.Location = New System.Drawing.Point(489, 578)
        Me.TextBox450.Name = "TextBox450"
        Me.TextBox450.ReadOnly = True
        Me.TextBox450.Size = New System.Drawing.Size(51, 25)
        Me.TextBox450.TabIndex = 561
        Me.TextBox450.Text = "ஸ்ரீ"
        Me.TextBox450.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox451
        '
        Me.TextBox451.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox451.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox451.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox451.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox451.ForeColor = System.Drawing.Color.Black
        Me.TextBox451.Location = New System.Drawing.Point(438, 578)
        Me.TextBox451.Name = "TextBox451"
        Me.TextBox451.ReadOnly = True
        Me.TextBox451.Size = New System.Drawing.Size(51, 25)
        Me.TextBox451.TabIndex = 560
        Me.TextBox451.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox452
        '
        Me.TextBox452.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox452.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox452.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox452.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox452.ForeColor = System.Drawing.Color.Black
        Me.TextBox452.Location = New System.Drawing.Point(387, 578)
        Me.TextBox452.Name = "TextBox452"
        Me.TextBox452.ReadOnly = True
        Me.TextBox452.Size = New System.Drawing.Size(51, 25)
        Me.TextBox452.TabIndex = 559
        Me.TextBox452.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox453
        '
        Me.TextBox453.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox453.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox453.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox453.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox453.ForeColor = System.Drawing.Color.Black
        Me.TextBox453.Location = New System.Drawing.Point(352, 578)
        Me.TextBox453.Name = "TextBox453"
        Me.TextBox453.ReadOnly = True
        Me.TextBox453.Size = New System.Drawing.Size(35, 25)
        Me.TextBox453.TabIndex = 558
        Me.TextBox453.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox454
        '
        Me.TextBox454.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox454.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox454.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox454.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox454.ForeColor = System.Drawing.Color.Black
        Me.TextBox454.Location = New System.Drawing.Point(317, 578)
        Me.TextBox454.Name = "TextBox454"
        Me.TextBox454.ReadOnly = True
        Me.TextBox454.Size = New System.Drawing.Size(35, 25)
        Me.TextBox454.TabIndex = 557
        Me.TextBox454.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox455
        '
        Me.TextBox455.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox455.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox455.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox455.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox455.ForeColor = System.Drawing.Color.Black
        Me.TextBox455.Location = New System.Drawing.Point(282, 578)
        Me.TextBox455.Name = "TextBox455"
        Me.TextBox455.ReadOnly = True
        Me.TextBox455.Size = New System.Drawing.Size(35, 25)
        Me.TextBox455.TabIndex = 556
        Me.TextBox455.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox456
        '
        Me.TextBox456.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox456.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox456.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox456.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox456.ForeColor = System.Drawing.Color.Black
        Me.TextBox456.Location = New System.Drawing.Point(247, 578)
        Me.TextBox456.Name = "TextBox456"
        Me.TextBox456.ReadOnly = True
        Me.TextBox456.Size = New System.Drawing.Size(35, 25)
        Me.TextBox456.TabIndex = 555
        Me.TextBox456.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox457
        '
        Me.TextBox457.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox457.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox457.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox457.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox457.ForeColor = System.Drawing.Color.Black
        Me.TextBox457.Location = New System.Drawing.Point(212, 578)
        Me.TextBox457.Name = "TextBox457"
        Me.TextBox457.ReadOnly = True
        Me.TextBox457.Size = New System.Drawing.Size(35, 25)
        Me.TextBox457.TabIndex = 554
        Me.TextBox457.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox458
        '
        Me.TextBox458.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox458.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox458.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox458.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox458.ForeColor = System.Drawing.Color.Black
        Me.TextBox458.Location = New System.Drawing.Point(177, 578)
        Me.TextBox458.Name = "TextBox458"
        Me.TextBox458.ReadOnly = True
        Me.TextBox458.Size = New System.Drawing.Size(35, 25)
        Me.TextBox458.TabIndex = 553
        Me.TextBox458.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox459
        '
        Me.TextBox459.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox459.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox459.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox459.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox459.ForeColor = System.Drawing.Color.Black
        Me.TextBox459.Location = New System.Drawing.Point(142, 578)
        Me.TextBox459.Name = "TextBox459"
        Me.TextBox459.ReadOnly = True
        Me.TextBox459.Size = New System.Drawing.Size(35, 25)
        Me.TextBox459.TabIndex = 552
        Me.TextBox459.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox460
        '
        Me.TextBox460.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox460.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox460.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox460.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox460.ForeColor = System.Drawing.Color.Black
        Me.TextBox460.Location = New System.Drawing.Point(107, 578)
        Me.TextBox460.Name = "TextBox460"
        Me.TextBox460.ReadOnly = True
        Me.TextBox460.Size = New System.Drawing.Size(35, 25)
        Me.TextBox460.TabIndex = 551
        Me.TextBox460.Tag = ""
        Me.TextBox460.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox461
        '
        Me.TextBox461.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox461.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox461.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox461.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox461.ForeColor = System.Drawing.Color.Black
        Me.TextBox461.Location = New System.Drawing.Point(72, 578)
        Me.TextBox461.Name = "TextBox461"
        Me.TextBox461.ReadOnly = True
        Me.TextBox461.Size = New System.Drawing.Size(35, 25)
        Me.TextBox461.TabIndex = 550
        Me.TextBox461.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox462
        '
        Me.TextBox462.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox462.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox462.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox462.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox462.ForeColor = System.Drawing.Color.Black
        Me.TextBox462.Location = New System.Drawing.Point(37, 578)
        Me.TextBox462.Name = "TextBox462"
        Me.TextBox462.ReadOnly = True
        Me.TextBox462.Size = New System.Drawing.Size(35, 25)
        Me.TextBox462.TabIndex = 549
        Me.TextBox462.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox323
        '
        Me.TextBox323.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox323.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox323.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox323.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox323.ForeColor = System.Drawing.Color.Black
        Me.TextBox323.Location = New System.Drawing.Point(2, 553)
        Me.TextBox323.Name = "TextBox323"
        Me.TextBox323.ReadOnly = True
        Me.TextBox323.Size = New System.Drawing.Size(35, 25)
        Me.TextBox323.TabIndex = 548
        Me.TextBox323.Text = "$"
        Me.TextBox323.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox324
        '
        Me.TextBox324.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox324.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox324.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox324.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox324.ForeColor = System.Drawing.Color.Black
        Me.TextBox324.Location = New System.Drawing.Point(489, 553)
        Me.TextBox324.Name = "TextBox324"
        Me.TextBox324.ReadOnly = True
        Me.TextBox324.Size = New System.Drawing.Size(51, 25)
        Me.TextBox324.TabIndex = 547
        Me.TextBox324.Text = "ஹெள"
        Me.TextBox324.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox325
        '
        Me.TextBox325.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox325.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox325.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox325.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox325.ForeColor = System.Drawing.Color.Black
        Me.TextBox325.Location = New System.Drawing.Point(438, 553)
        Me.TextBox325.Name = "TextBox325"
        Me.TextBox325.ReadOnly = True
        Me.TextBox325.Size = New System.Drawing.Size(51, 25)
        Me.TextBox325.TabIndex = 546
        Me.TextBox325.Text = "ஹோ"
        Me.TextBox325.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox326
        '
        Me.TextBox326.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox326.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox326.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox326.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox326.ForeColor = System.Drawing.Color.Black
        Me.TextBox326.Location = New System.Drawing.Point(387, 553)
        Me.TextBox326.Name = "TextBox326"
        Me.TextBox326.ReadOnly = True
        Me.TextBox326.Size = New System.Drawing.Size(51, 25)
        Me.TextBox326.TabIndex = 545
        Me.TextBox326.Text = "ஹொ"
        Me.TextBox326.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox327
        '
        Me.TextBox327.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox327.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox327.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox327.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox327.ForeColor = System.Drawing.Color.Black
        Me.TextBox327.Location = New System.Drawing.Point(352, 553)
        Me.TextBox327.Name = "TextBox327"
        Me.TextBox327.ReadOnly = True
        Me.TextBox327.Size = New System.Drawing.Size(35, 25)
        Me.TextBox327.TabIndex = 544
        Me.TextBox327.Text = "ஹை"
        Me.TextBox327.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox328
        '
        Me.TextBox328.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox328.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox328.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox328.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox328.ForeColor = System.Drawing.Color.Black
        Me.TextBox328.Location = New System.Drawing.Point(317, 553)
        Me.TextBox328.Name = "TextBox328"
        Me.TextBox328.ReadOnly = True
        Me.TextBox328.Size = New System.Drawing.Size(35, 25)
        Me.TextBox328.TabIndex = 543
        Me.TextBox328.Text = "ஹே"
        Me.TextBox328.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox329
        '
        Me.TextBox329.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox329.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox329.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox329.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox329.ForeColor = System.Drawing.Color.Black
        Me.TextBox329.Location = New System.Drawing.Point(282, 553)
        Me.TextBox329.Name = "TextBox329"
        Me.TextBox329.ReadOnly = True
        Me.TextBox329.Size = New System.Drawing.Size(35, 25)
        Me.TextBox329.TabIndex = 542
        Me.TextBox329.Text = "ஹெ"
        Me.TextBox329.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox330
        '
        Me.TextBox330.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox330.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox330.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox330.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox330.ForeColor = System.Drawing.Color.Black
        Me.TextBox330.Location = New System.Drawing.Point(247, 553)
        Me.TextBox330.Name = "TextBox330"
        Me.TextBox330.ReadOnly = True
        Me.TextBox330.Size = New System.Drawing.Size(35, 25)
        Me.TextBox330.TabIndex = 541
        Me.TextBox330.Text = "ஹூ"
        Me.TextBox330.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox331
        '
        Me.TextBox331.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox331.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox331.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox331.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox331.ForeColor = System.Drawing.Color.Black
        Me.TextBox331.Location = New System.Drawing.Point(212, 553)
        Me.TextBox331.Name = "TextBox331"
        Me.TextBox331.ReadOnly = True
        Me.TextBox331.Size = New System.Drawing.Size(35, 25)
        Me.TextBox331.TabIndex = 540
        Me.TextBox331.Text = "ஹு"
        Me.TextBox331.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox332
        '
        Me.TextBox332.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox332.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox332.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox332.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox332.ForeColor = System.Drawing.Color.Black
        Me.TextBox332.Location = New System.Drawing.Point(177, 553)
        Me.TextBox332.Name = "TextBox332"
        Me.TextBox332.ReadOnly = True
        Me.TextBox332.Size = New System.Drawing.Size(35, 25)
        Me.TextBox332.TabIndex = 539
        Me.TextBox332.Text = "ஹீ"
        Me.TextBox332.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox333
        '
        Me.TextBox333.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox333.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox333.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox333.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox333.ForeColor = System.Drawing.Color.Black
        Me.TextBox333.Location = New System.Drawing.Point(142, 553)
        Me.TextBox333.Name = "TextBox333"
        Me.TextBox333.ReadOnly = True
        Me.TextBox333.Size = New System.Drawing.Size(35, 25)
        Me.TextBox333.TabIndex = 538
        Me.TextBox333.Text = "ஹி"
        Me.TextBox333.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox334
        '
        Me.TextBox334.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox334.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox334.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox334.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox334.ForeColor = System.Drawing.Color.Black
        Me.TextBox334.Location = New System.Drawing.Point(107, 553)
        Me.TextBox334.Name = "TextBox334"
        Me.TextBox334.ReadOnly = True
        Me.TextBox334.Size = New System.Drawing.Size(35, 25)
        Me.TextBox334.TabIndex = 537
        Me.TextBox334.Tag = ""
        Me.TextBox334.Text = "ஹா"
        Me.TextBox334.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox335
        '
        Me.TextBox335.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox335.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox335.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox335.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox335.ForeColor = System.Drawing.Color.Black
        Me.TextBox335.Location = New System.Drawing.Point(72, 553)
        Me.TextBox335.Name = "TextBox335"
        Me.TextBox335.ReadOnly = True
        Me.TextBox335.Size = New System.Drawing.Size(35, 25)
        Me.TextBox335.TabIndex = 536
        Me.TextBox335.Text = "ஹ"
        Me.TextBox335.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox336
        '
        Me.TextBox336.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox336.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox336.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox336.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox336.ForeColor = System.Drawing.Color.Black
        Me.TextBox336.Location = New System.Drawing.Point(37, 553)
        Me.TextBox336.Name = "TextBox336"
        Me.TextBox336.ReadOnly = True
        Me.TextBox336.Size = New System.Drawing.Size(35, 25)
        Me.TextBox336.TabIndex = 535
        Me.TextBox336.Text = "ஹ்"
        Me.TextBox336.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox337
        '
        Me.TextBox337.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox337.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox337.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox337.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox337.ForeColor = System.Drawing.Color.Black
        Me.TextBox337.Location = New System.Drawing.Point(2, 528)
        Me.TextBox337.Name = "TextBox337"
        Me.TextBox337.ReadOnly = True
        Me.TextBox337.Size = New System.Drawing.Size(35, 25)
        Me.TextBox337.TabIndex = 534
        Me.TextBox337.Text = "#"
        Me.TextBox337.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox338
        '
        Me.TextBox338.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox338.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox338.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox338.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox338.ForeColor = System.Drawing.Color.Black
        Me.TextBox338.Location = New System.Drawing.Point(2, 503)
        Me.TextBox338.Name = "TextBox338"
        Me.TextBox338.ReadOnly = True
        Me.TextBox338.Size = New System.Drawing.Size(35, 25)
        Me.TextBox338.TabIndex = 533
        Me.TextBox338.Text = "@"
        Me.TextBox338.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox339
        '
        Me.TextBox339.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox339.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox339.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox339.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox339.ForeColor = System.Drawing.Color.Black
        Me.TextBox339.Location = New System.Drawing.Point(2, 478)
        Me.TextBox339.Name = "TextBox339"
        Me.TextBox339.ReadOnly = True
        Me.TextBox339.Size = New System.Drawing.Size(35, 25)
        Me.TextBox339.TabIndex = 532
        Me.TextBox339.Text = "!"
        Me.TextBox339.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox340
        '
        Me.TextBox340.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox340.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox340.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox340.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox340.ForeColor = System.Drawing.Color.Black
        Me.TextBox340.Location = New System.Drawing.Point(2, 453)
        Me.TextBox340.Name = "TextBox340"
        Me.TextBox340.ReadOnly = True
        Me.TextBox340.Size = New System.Drawing.Size(35, 25)
        Me.TextBox340.TabIndex = 531
        Me.TextBox340.Text = "}"
        Me.TextBox340.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox341
        '
        Me.TextBox341.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox341.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox341.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox341.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox341.ForeColor = System.Drawing.Color.Black
        Me.TextBox341.Location = New System.Drawing.Point(2, 428)
        Me.TextBox341.Name = "TextBox341"
        Me.TextBox341.ReadOnly = True
        Me.TextBox341.Size = New System.Drawing.Size(35, 25)
        Me.TextBox341.TabIndex = 530
        Me.TextBox341.Text = "{"
        Me.TextBox341.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox342
        '
        Me.TextBox342.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox342.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox342.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox342.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox342.ForeColor = System.Drawing.Color.Black
        Me.TextBox342.Location = New System.Drawing.Point(2, 403)
        Me.TextBox342.Name = "TextBox342"
        Me.TextBox342.ReadOnly = True
        Me.TextBox342.Size = New System.Drawing.Size(35, 25)
        Me.TextBox342.TabIndex = 529
        Me.TextBox342.Text = ")"
        Me.TextBox342.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox343
        '
        Me.TextBox343.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox343.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox343.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox343.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox343.ForeColor = System.Drawing.Color.Black
        Me.TextBox343.Location = New System.Drawing.Point(2, 378)
        Me.TextBox343.Name = "TextBox343"
        Me.TextBox343.ReadOnly = True
        Me.TextBox343.Size = New System.Drawing.Size(35, 25)
        Me.TextBox343.TabIndex = 528
        Me.TextBox343.Text = "("
        Me.TextBox343.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox344
        '
        Me.TextBox344.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox344.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox344.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox344.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox344.ForeColor = System.Drawing.Color.Black
        Me.TextBox344.Location = New System.Drawing.Point(2, 353)
        Me.TextBox344.Name = "TextBox344"
        Me.TextBox344.ReadOnly = True
        Me.TextBox344.Size = New System.Drawing.Size(35, 25)
        Me.TextBox344.TabIndex = 527
        Me.TextBox344.Text = "="
        Me.TextBox344.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox345
        '
        Me.TextBox345.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox345.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox345.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox345.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox345.ForeColor = System.Drawing.Color.Black
        Me.TextBox345.Location = New System.Drawing.Point(489, 528)
        Me.TextBox345.Name = "TextBox345"
        Me.TextBox345.ReadOnly = True
        Me.TextBox345.Size = New System.Drawing.Size(51, 25)
        Me.TextBox345.TabIndex = 526
        Me.TextBox345.Text = "ஸெள"
        Me.TextBox345.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox346
        '
        Me.TextBox346.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox346.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox346.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox346.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox346.ForeColor = System.Drawing.Color.Black
        Me.TextBox346.Location = New System.Drawing.Point(438, 528)
        Me.TextBox346.Name = "TextBox346"
        Me.TextBox346.ReadOnly = True
        Me.TextBox346.Size = New System.Drawing.Size(51, 25)
        Me.TextBox346.TabIndex = 525
        Me.TextBox346.Text = "ஸோ"
        Me.TextBox346.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox347
        '
        Me.TextBox347.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(249, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TextBox347.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox347.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TextBox347.Font = New System.Drawing.Font("Arial Unicode MS", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox347.ForeColor = System.Drawing.Color.Black
        Me.TextBox347.Location = New System.Drawing.Point(387, 528)
        Me.TextBox347.Name = "TextBox347"
        Me.TextBox347.ReadOnly = True
        Me.TextBox347.Size = New System.Drawing.Size(51, 25)
        Me.TextBox347.TabIndex = 524
        Me.TextBox347.Text = "ஸொ"
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()
        InitializeComponentPart7()
        InitializeComponentPart8()

    End Sub

End Class
