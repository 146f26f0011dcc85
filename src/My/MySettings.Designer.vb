Namespace My
    
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "14.0.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase
        
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)
        
#Region "My.Settings Auto-Save Functionality"
#If _MyType = "WindowsForms" Then
    Private Shared addedHandler As Boolean

    Private Shared addedHandlerLockObject As New Object

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
        If My.Application.SaveMySettingsOnExit Then
            My.Settings.Save()
        End If
    End Sub
#End If
#End Region
        
        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                
#If _MyType = "WindowsForms" Then
               If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
#End If
                Return defaultInstance
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://api.service.example/v1/api.asmx")>  _
        Public ReadOnly Property dba_api_api() As String
            Get
                Return CType(Me("dba_api_api"),String)
            End Get
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property dba_root_path() As String
            Get
                Return CType(Me("dba_root_path"),String)
            End Get
            Set
                Me("dba_root_path") = value
            End Set
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://api.service.example/v1/dba/dbd/dst/api.dba.dbd.dst.asmx")>  _
        Public ReadOnly Property dba_api_dba_dbd_dst_api_dba_dbd_dst() As String
            Get
                Return CType(Me("dba_api_dba_dbd_dst_api_dba_dbd_dst"),String)
            End Get
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property LastDateTriedGettingEmailVerificationKey() As Date
            Get
                Return CType(Me("LastDateTriedGettingEmailVerificationKey"),Date)
            End Get
            Set
                Me("LastDateTriedGettingEmailVerificationKey") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("sR41DbgVcsZqi3UEtwbi8fvsuJOIELfIY5jhMkvTocjT1G4hLjNax1kaqAf0Hg12TbUgWPbwjJmfBxxpWfgSuFgSP3D/0NbfgD9Oz3X8H06dyx85kQg/gg3cmSZSOtyv6sWvvc+xnQD4k7n4ZckSTSG1XQKlw96QyofW0eXBG59StNgXJQBnIIBVeDWeUMzcljjKk2eB6FYSKs1l3vzAhJxKSqsNbhSlO14oluVSVBg=|BYVoXmN5muYpkliHUG1toXekeMk2zNpR3EsxTxs8qHuDbNKJjxWw4/n8DkHZ4FpkRuGdvEDvbb0vRCKqad4SjF3aYTD6WbaclAqK1t7DIourEwxSZ1QDpNivBuhaB3Oq54EPsLMXgFYsZXBEjHsv8ILgM0cPQkabFI3n1v/PJIQg82Wm/Z2z4giDPnV6cIIfpIPZyVzy6npf+KYnPgMtpTy3X6mEz2NAPHXlEBxSkKpqZjvI4w/lTtsJvgd8hbtj0UD+Xse0c4zFLxHE7YPg3A==|BYVoXmN5muYpkliHUG1toQn4qX0bX3gM93ov/a/w8PRqe1L5WF/rTUN6KxqtmdwiDb6+jEOqnE1WPn2EFKloY/hdNo0LQ6kM7PS7b/3ARlWO8jIoQ/C1yvQEyoShY1VP/QjD8jk8sR3Tj7GspSHEuGiQ3gvMiut3ICXe618XVX9/amTwiYKcgmHO+jPrZdBbX/wPyy6Cjm6Nrsr2WraVJR6EObewNq+emXBy2cw4r3LWKTeYxocA1KtvJRju52o+K/ah2VyFkOWcSkqrDW4UpQbtnhCkc1mV|BYVoXmN5muYGo103YoIDdbQqLSme6VMybC/J8+Gkn1CDbNKJjxWw4/n8DkHZ4FpkRuGdvEDvbb0vRCKqad4SjF3aYTD6WbaclAqK1t7DIouPBt4pYQDUHZKjRsMIXIAX/QjD8jk8sR3Tj7GspSHEuGiQ3gvMiut3ICXe618XVX+WW5+ILmApOh1EmIKlt65ZE3npVq6dtIU3pcAq+PPCeebx5lq3rIGi+hIuvHeRFG/I6g5soWF2utsJvgd8hbtj0UD+Xse0c4zFLxHE7YPg3A==|BYVoXmN5muYGo103YoIDdbQqLSme6VMyoc36hHY9/0WDbNKJjxWw4/n8DkHZ4FpkRuGdvEDvbb0vRCKqad4SjF3aYTD6WbacXD1eTFx8I7WaJva5zisNuTd1Xn/clIUF54EPsLMXgFYsZXBEjHsv8ILgM0cPQkabaskDYy2+WWkY+/Vc5rBitPiTufhlyRJN70DzljOON/kosJYMZcM+FnyhamcRc08xXFKW1b56gR6KFevvoNvpVSpe7iZ3853EtVF/Wjcs45AhzlgjlFR+8Q==|BYVoXmN5muYpkliHUG1toQaVqpiUZek8XShCE3DccdmGlHzT8r4GUHghmGJNVTyfUOEozlc06XaC2lJRfLQLo6jGOGqicXKR3dnXLAWTMRUGRJZY0nTkjDJeG8mmlfVDNj7KObVxxf9NE/LzH9guRGlGMVhMobpeKj0SSNSvkLpwjRFkMlzLu4WyDIm6UD2friaFwFF1Egmt8NGYtTDh1F/8D8sugo5uja7K9lq2lSXWNmlbnWNhVHT3KVIdQIzNXtMYEjCsBsL0P7Bpib6SKfncjTx5emHHwypMSwLaP3w=|BYVoXmN5muZ+30fdpdF8GAoKch8yDXw8lQvgIkvfQ8UudMQoMyRtlELvUtbLeHWCSGyhGN1zDjOsEbdh6YyJ9kxs2hB0odAVBr4dJdT08U+R0oBlKBxI16zu3lWflbwG2PS4RHhLRJcLqTly3IUl7TzcdADN3KhlndOvpTzl2p9qSqt4WcQSyJrHxP1KibV5l5jMQykHUMpiYrCCcvdaLQiDPnV6cIIfTSdRKHcyY27EV4rP98ZJ4/Ym7yahtoFE+hIuvHeRFG+wzG59svnbbtsJvgd8hbtj0UD+Xse0c4zFLxHE7YPg3A==|BYVoXmN5muYiQU/KHu19dNb76hQ0/G4GApEdOerWY3VWx+B7BDpNfFkaqAf0Hg12TbUgWPbwjJkNKYXu/YL7GdaYqsEE/7Zyyo539ZMWLKnCodgZua61VbndQgs1s9yXRcHhz7tBAUw/o+M1EU7WK6NvtAn3SuoRxj7BJIHZCAFNNWMxqDrg8FnwSyXlWHMEHUSYgqW3rlmyrbSicq+k28WjwM/l2kQoDQaXlwWzJBIpIqxb6lfHe/RGzG12TCodTU9myBUmoJuYC84OCTYPWSzcwB2IepOX")>  _
        Public Property Preset_General_Direct_SmallSizes() As String
            Get
                Return CType(Me("Preset_General_Direct_SmallSizes"),String)
            End Get
            Set
                Me("Preset_General_Direct_SmallSizes") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("3vAUF/aiQHA8S0LcrsA8gWX8LHU8Tc5FdF+Zz52oLOBeYGacHtt+05AUztislqeL1cNXXEg8i3UUfFMQQDg8100T8vMf2C5EaUYxWEyhul4qPRJI1K+QunCNEWQyXMu7cVpCeVqQRCtfoKi0aurb6f/uATrSutsOOL+zNJyKYILOHdIt8ThM2dgWWtYMEe59DfNFGBW6kbBliRq9ee9WUPRGzG12TCodTU9myBUmoJsrlGQRTR3hXSzcwB2IepOX|BYVoXmN5muYpkliHUG1toXekeMk2zNpRkC4Q66RsnBmDbNKJjxWw4/n8DkHZ4FpkRuGdvEDvbb0vRCKqad4SjF3aYTD6WbaclAqK1t7DIouD0ao8de1WYtivBuhaB3Oq54EPsLMXgFYsZXBEjHsv8ILgM0cPQkabFI3n1v/PJIQg82Wm/Z2z4giDPnV6cIIfpIPZyVzy6npf+KYnPgMtpTy3X6mEz2NAPHXlEBxSkKr4qi6MWOyYBoB7bRstlrtvKPlgmP2ekILbCb4HfIW7Y873P14BVQ6fxS8RxO2D4Nw=|BYVoXmN5muYpkliHUG1toQn4qX0bX3gMIp0VmpbNFxFqe1L5WF/rTUN6KxqtmdwiDb6+jEOqnE1WPn2EFKloY/hdNo0LQ6kM7PS7b/3ARlWO8jIoQ/C1ykyvQMRGc1YE/QjD8jk8sR3Tj7GspSHEuGiQ3gvMiut3ICXe618XVX9/amTwiYKcgmHO+jPrZdBbX/wPyy6Cjm6Nrsr2WraVJR6EObewNq+emXBy2cw4r3LWKTeYxocA1NwvM5sI+t9leU7TEh1EOy34IeTfY+OXFype7iZ3853EnwyZAse40MkhzlgjlFR+8Q==|BYVoXmN5muYGo103YoIDdbQqLSme6VMyEUTDZxQEg8qDbNKJjxWw4/n8DkHZ4FpkRuGdvEDvbb0vRCKqad4SjF3aYTD6WbaclAqK1t7DIouPBt4pYQDUHa++eg8VoPrV/QjD8jk8sR3Tj7GspSHEuGiQ3gvMiut3ICXe618XVX+WW5+ILmApOh1EmIKlt65ZE3npVq6dtIU3pcAq+PPCeebx5lq3rIGi+hIuvHeRFG+jfHxgGmeAISZG3s5SxEyTeuuIpDZ0r4yrbyUY7udqPu3loNAja+CdnEpKqw1uFKUG7Z4QpHNZlQ==|BYVoXmN5muYGo103YoIDdbQqLSme6VMyVvflYi0eEbSDbNKJjxWw4/n8DkHZ4FpkRuGdvEDvbb0vRCKqad4SjF3aYTD6WbacXD1eTFx8I7U0MySxfrOcFzd1Xn/clIUF54EPsLMXgFYsZXBEjHsv8ILgM0cPQkabaskDYy2+WWkY+/Vc5rBitPiTufhlyRJN70DzljOON/kosJYMZcM+FnyhamcRc08xXFKW1b56gR6fCRvJOpI9ZUOtBVrbxb6Ym9vP+6qDgsj0P7Bpib6SKcAsozUqOq/QwypMSwLaP3w=|BYVoXmN5muYpkliHUG1toQaVqpiUZek89TC3+fe/8fyGlHzT8r4GUHghmGJNVTyfUOEozlc06XaC2lJRfLQLo6jGOGqicXKR3dnXLAWTMRUGRJZY0nTkjNvjjiNjgbDKNj7KObVxxf9NE/LzH9guRGlGMVhMobpeKj0SSNSvkLpwjRFkMlzLu4WyDIm6UD2friaFwFF1Egmt8NGYtTDh1F/8D8sugo5uja7K9lq2lSXWNmlbnWNhVHT3KVIdQIzNk3nI+POfakd7e71fga4D5FKc4byY2QcoljjKk2eB6FazvcQVNXQPF5xKSqsNbhSlO14oluVSVBg=|BYVoXmN5muZ+30fdpdF8GAoKch8yDXw86hWX4gSELx8udMQoMyRtlELvUtbLeHWCSGyhGN1zDjOsEbdh6YyJ9kxs2hB0odAVBr4dJdT08U+R0oBlKBxI12/M9kwa8Tso2PS4RHhLRJcLqTly3IUl7TzcdADN3KhlndOvpTzl2p9qSqt4WcQSyJrHxP1KibV5l5jMQykHUMpiYrCCcvdaLQiDPnV6cIIfTSdRKHcyY27EV4rP98ZJ4/Ym7yahtoFE+hIuvHeRFG+HvN/00/cQ7SZG3s5SxEyTXpZNtb3m7ryrbyUY7udqPkv7JIE6xl8GnEpKqw1uFKUG7Z4QpHNZlQ==|BYVoXmN5muYiQU/KHu19dNb76hQ0/G4GSczE2BsE9zxWx+B7BDpNfFkaqAf0Hg12TbUgWPbwjJkNKYXu/YL7GdaYqsEE/7Zyyo539ZMWLKnVl7YCOazJNbndQgs1s9yXRcHhz7tBAUw/o+M1EU7WK6NvtAn3SuoRxj7BJIHZCAFNNWMxqDrg8FnwSyXlWHMEHUSYgqW3rlmyrbSicq+k28WjwM/l2kQoDQaXlwWzJBIpIqxb6lfHe+wOyRMmiOZHtAAol0HaCVdIXDkFTyuR8NsJvgd8hbtjzvc/XgFVDp/FLxHE7YPg3A==")>  _
        Public Property Preset_General_Direct_MediumSizes() As String
            Get
                Return CType(Me("Preset_General_Direct_MediumSizes"),String)
            End Get
            Set
                Me("Preset_General_Direct_MediumSizes") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("BYVoXmN5muZ5gIgYszcJ9vOnC9+/vLFIA/j36lROr/KDbNKJjxWw4/n8DkHZ4FpkRuGdvEDvbb0LqTly3IUl7TzcdADN3KhlndOvpTzl2p9qSqt4WcQSyJrHxP1KibV5Sn26QKuzDyXUlU5UfkXVSpGM9FzWy3B3bEuCHUDiUKuZcHLZzDivctH0L6sn/gcd5guzs+PNZWEoFidMe2SoXMMqTEsC2j98|BYVoXmN5muZ5gIgYszcJ9vOnC9+/vLFIM3waiawzpBaDbNKJjxWw4/n8DkHZ4FpkRuGdvEDvbb0vRCKqad4SjFIchPF/tUmyuYvU3xKpuNFUM67q9OhW9tivBuhaB3Oq54EPsLMXgFYsZXBEjHsv8ILgM0cPQkabFI3n1v/PJIQg82Wm/Z2z4giDPnV6cIIfpIPZyVzy6npf+KYnPgMtpTy3X6mEz2NAPHXlEBxSkKpHLHcrC2sM1ype7iZ3853EtVF/Wjcs45CjvMkuq2c+3Q==|BYVoXmN5muZ9qIg4x0NCjUtqVSqqH5DLYIF/tJdX4WJeYGacHtt+05AUztislqeL1cNXXEg8i3VAbGUh8hbi66SAr88trsvVwEsjY67ISyk8rwWH6Z2EvM/DyCXV1PCXdtOpB2HlYIVpXl+5bm6e5CrwNPsvAgDsV0j/8Lw+awEI+6orkblppF+gqLRq6tvpDMBRLPD+C0jFo8DP5dpEKA0Gl5cFsyQSdYUuVD7siJP0RsxtdkwqHU1PZsgVJqCbooMiDYCbX1k7XiiW5VJUGA==|BYVoXmN5muZ9qIg4x0NCjUtqVSqqH5DLYIF/tJdX4WJuxKV6rh8A4pAUztislqeL1cNXXEg8i3VAbGUh8hbi66SAr88trsvVZM7WPub7DtW6UvsXNYsfNlB1eyhrXOX5C6k5ctyFJe083HQAzdyoZZ3Tr6U85dqfakqreFnEEsjPpMbCP8874AiDPnV6cIIfyYQe+9a+XDIJGHFny1Pf7gEVHINbfrVL+hIuvHeRFG+wzG59svnbbtsJvgd8hbtj3kFrJZ1Afo8hzlgjlFR+8Q==|BYVoXmN5muZEsCrpo62lVuYEs7yNBvZ2Ufwj3Pp9vgfhmt82wese49ECj9THG69XkBTO2KyWp4vVw1dcSDyLdUBsZSHyFuLrpICvzy2uy9VkztY+5vsO1bpS+xc1ix8235k+5ngGSzMLqTly3IUl7TzcdADN3KhlndOvpTzl2p9qSqt4WcQSyJrHxP1KibV5l5jMQykHUMpwkDzdAFUeBQiDPnV6cIIfTSdRKHcyY27EV4rP98ZJ4/Ym7yahtoFE+hIuvHeRFG/I6g5soWF2utsJvgd8hbtjJzEOjsEC0UkhzlgjlFR+8Q==|BYVoXmN5mubA8qpS331GRCwVGBhj2AzBbC/J8+Gkn1CDbNKJjxWw4/n8DkHZ4FpkRuGdvEDvbb0vRCKqad4SjFIchPF/tUmyyW577bRLcKmjNN/r9IlenptTgD5hHWIuFU3p99cS6Bt206kHYeVghWleX7lubp7kKvA0+y8CAOxXSP/wvD5rAQj7qiuRuWmkX6CotGrq2+nfWQTySPSYUSiwlgxlwz4Wbjzo9VDgcrM5GKmkQynwc6+++1dwMdIK9xkKeQY07stf+R6GzaWlNKO8yS6rZz7d|BYVoXmN5muYa+X+63OUgZH2Yzuawdhb1v6T2aCeLa9J4IZhiTVU8n1DhKM5XNOl2gtpSUXy0C6OoxjhqonFykZhDXpn65spsYMK7M87kn5OocszD92MEVhOxOphYknW3TRPy8x/YLkRpRjFYTKG6Xio9EkjUr5C64ewnm3ypgCpEPdZf9KYv+13rnU/Ta8XBlE5TJI5tyD04v7M0nIpggs4d0i3xOEzZ2BZa1gwR7n2WOMqTZ4HoVhIqzWXe/MCEnEpKqw1uFKU7XiiW5VJUGA==|BYVoXmN5muZ5gIgYszcJ9mpkU/9x7fEla9PRiLK5uN6MPL7b1GveCrXrJCO3bj9fWRqoB/QeDXZNtSBY9vCMmQ0phe79gvsZ1JRKht/MS4s/2YX3pGoDbu7riY18enKDArBcqXjKxUg/o+M1EU7WK6NvtAn3SuoRxj7BJIHZCAFNNWMxqDrg8NLI+1OjqIheSIGK0hfJnP4W9OYQlwdSuNSVTlR+RdVKkYz0XNbLcHfxYdHa7OoJF5lwctnMOK9ymN0N7oIsiiXmC7Oz481lYX6fLmOdnetbwypMSwLaP3w=")>  _
        Public Property Preset_General_Direct_Office() As String
            Get
                Return CType(Me("Preset_General_Direct_Office"),String)
            End Get
            Set
                Me("Preset_General_Direct_Office") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Preset_General_Direct_SmallSizes_Cached() As String
            Get
                Return CType(Me("Preset_General_Direct_SmallSizes_Cached"),String)
            End Get
            Set
                Me("Preset_General_Direct_SmallSizes_Cached") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("BYVoXmN5muZUbGMggiXIXT/RYFcCLWr9Dwv3btnTX43T1G4hLjNax1kaqAf0Hg12TbUgWPbwjJmfBxxpWfgSuFgSP3D/0NbfgD9Oz3X8H06dyx85kQg/gg3cmSZSOtyv6sWvvc+xnQD4k7n4ZckSTSG1XQKlw96QyofW0eXBG5/EjzTP/5GpW9MdGh6kwXDmq28lGO7naj6w4kEqjYlEigGH+dJHZg+/TtumwlTXsa4=|BYVoXmN5muZUbGMggiXIXfOnC9+/vLFIR8AShrl+5beo15iYjoEWsVkaqAf0Hg12TbUgWPbwjJkNKYXu/YL7GSnoP1ZBAOC7E4agCieR0iViCu14psXBaffivBA2eGLjdtOpB2HlYIVpXl+5bm6e5CrwNPsvAgDsV0j/8Lw+awGbr4hKCfr05UQ91l/0pi/7X/wPyy6Cjm6Nrsr2WraVJaHPABYJBYwFdPcpUh1AjM276T/5GTfksfQ/sGmJvpIpQyyU2W7m7vIhzlgjlFR+8Q==|BYVoXmN5muZ2/7JsqloD+Q+OKfmM3HA532MY5eUn6/vT1G4hLjNax1kaqAf0Hg12TbUgWPbwjJkNKYXu/YL7GSnoP1ZBAOC7E4agCieR0iVpO6M/B8xdtM/DyCXV1PCXdtOpB2HlYIVpXl+5bm6e5CrwNPsvAgDsV0j/8Lw+awEI+6orkblppF+gqLRq6tvpQuquwsPBA7nFo8DP5dpEKGk8MlT0X6S2dYUuVD7siJP0RsxtdkwqHU1PZsgVJqCb2SvMX0/dSHo7XiiW5VJUGA==|BYVoXmN5mub3VxmPk2xg5C++zMUJdT5fpAiQvpjkqg54IZhiTVU8n1DhKM5XNOl2gtpSUXy0C6OoxjhqonFykbBa2OMObEqlqa1SHJV+fu9QJerSd/vxJbgEbtO5vAmYP6PjNRFO1iujb7QJ90rqEcY+wSSB2QgBuaH8mnl+Zylhzvoz62XQW13rnU/Ta8XBlE5TJI5tyD04v7M0nIpggmeQ9ZDBp/8M7t4MhEn2tCWWOMqTZ4HoVhIqzWXe/MCEnEpKqw1uFKU7XiiW5VJUGA==|BYVoXmN5muZ2/7JsqloD+eYEs7yNBvZ2Ufwj3Pp9vgfbf0u5kpAZI9rlREq5WKOgkBTO2KyWp4vVw1dcSDyLdUBsZSHyFuLrdkZJ5FL7G93mWuJBVsJ1vVA3Np0ArE+aN3Vef9yUhQXngQ+wsxeAVixlcESMey/wguAzRw9CRpsUjefW/88khDgjjXYz6XuF+So/HXPDXjyCr8wADy3GZfiTufhlyRJN9AGOalF45jk4v7M0nIpggmeQ9ZDBp/8Me/N/i85STxmWOMqTZ4HoVqHiI8T3M5C2nEpKqw1uFKUG7Z4QpHNZlQ==|BYVoXmN5muZUbGMggiXIXfOnC9+/vLFILq1AjFsT7mqo15iYjoEWsVkaqAf0Hg12TbUgWPbwjJkNKYXu/YL7GSnoP1ZBAOC7F/ZaNK5VhglC4eXxi+0ZKLndQgs1s9yX9ALZYUzHWif9CMPyOTyxHdOPsaylIcS4aJDeC8yK63cgJd7rXxdVf0bnuvqJ+MKL0iFz5UP7RQS+p/YKS94kpCiwlgxlwz4WgKqshmuy0id2zhCG5+U2s6+++1dwMdIK9xkKeQY07ssfbyXU0GEtVDteKJblUlQY")>  _
        Public Property Preset_General_Direct_Gaming() As String
            Get
                Return CType(Me("Preset_General_Direct_Gaming"),String)
            End Get
            Set
                Me("Preset_General_Direct_Gaming") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Random read (concurrent streaming); Random write (shaders/cache); Sequential read"& _ 
            " (assets in parallel); Sequential read massive (levels); Mixed random (90% read "& _ 
            "/ 10% write); Sequential write (saved games)")>  _
        Public Property Preset_General_Direct_Gaming_Descriptions() As String
            Get
                Return CType(Me("Preset_General_Direct_Gaming_Descriptions"),String)
            End Get
            Set
                Me("Preset_General_Direct_Gaming_Descriptions") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Random read (Opening small config files, system registry queries, browser cache ac"& _ 
            "cess); Random write (Updating log files, saving temporary browser data, metadata"& _ 
            " updates); Sequential read (Loading Word documents, small spreadsheets, presentat"& _ 
            "ion slides); Sequential write (Saving edited Word files, auto-recovering document"& _ 
            "s, exporting PDFs); Mixed random 80% read / 20% write (Multitasking with web brow"& _ 
            "ser, email client, active office apps simultaneously); Sequential read (Opening l"& _ 
            "arge PDF reports, loading database files, reading big archives); Sequential write"& _ 
            " (Saving large presentations, backing up local databases, copying large work file"& _ 
            "s); Mixed random 70% read / 30% write (Background cloud syncing via OneDrive/Goog"& _ 
            "le Drive during active work)")>  _
        Public Property Preset_General_Direct_Office_Descriptions() As String
            Get
                Return CType(Me("Preset_General_Direct_Office_Descriptions"),String)
            End Get
            Set
                Me("Preset_General_Direct_Office_Descriptions") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("BYVoXmN5muZCT5XEU2RcqBNqS/islj/+kqNGwwhcgBdC71LWy3h1gkhsoRjdcw4zrBG3YemMifb9CMPyOTyxHdOPsaylIcS4aJDeC8yK63cgJd7rXxdVf39qZPCJgpyCYc76M+tl0Ftf/A/LLoKObo2uyvZatpUloc8AFgkFjAV09ylSHUCMzbvpP/kZN+Sx9D+waYm+kin53I08eXphx8UvEcTtg+Dc|BYVoXmN5muYN4Ium7o3BMxwensTncG6S32MY5eUn6/vT1G4hLjNax1kaqAf0Hg12TbUgWPbwjJkNKYXu/YL7GdpfjYzpz+WhKd7HJ9Mp0PVUM67q9OhW9tivBuhaB3Oq54EPsLMXgFYsZXBEjHsv8ILgM0cPQkabFI3n1v/PJIRKfbpAq7MPJdSVTlR+RdVKYJbtEYEY9cA4v7M0nIpggmeQ9ZDBp/8M7t4MhEn2tCWWOMqTZ4HoVqHiI8T3M5C2nEpKqw1uFKUG7Z4QpHNZlQ==|BYVoXmN5mubEQx61+9R0mmGw58gFWBQCqfrXCOdFsJVWYVcuVfwtsDjtkiHdBfztdJh/E0gc698vK5dIGFaGKgWmn2bXC6Pm/3ChSQheOF2reiYbdPLImxOxOphYknW3TRPy8x/YLkRpRjFYTKG6Xio9EkjUr5C66mIuwimqP5gMSE7IGHCOr1sWZtEbBTN7/uE34+bW/dLKh9bR5cEbn8SPNM//kalb0x0aHqTBcOarbyUY7udqPiv2odlchZDlnEpKqw1uFKUG7Z4QpHNZlQ==|BYVoXmN5muZ9tTFr1rL57EB7ETBAty0l+i12LccSAAlWYVcuVfwtsDjtkiHdBfztdJh/E0gc698vK5dIGFaGKjPkXhqgHaD5UdXxnmOni02kCJC+mOSqDnbTqQdh5WCFaV5fuW5unuQq8DT7LwIA7FdI//C8PmsBs0/mAwS53qQdRJiCpbeuWY0Zai6QhEXzPKv7ktOop0D2Ju8mobaBRPoSLrx3kRRveHvdzMppycXbCb4HfIW7Y9FA/l7HtHOMxS8RxO2D4Nw=|BYVoXmN5muZO5UKleqbFzitMhv+rJtoaUfwj3Pp9vgcN8CTCHYTiECSIlQJjzqvskBTO2KyWp4vVw1dcSDyLdUBsZSHyFuLr2cPd0dxJZM6X+IdJnUXsk+UrmyaIpWBoArBcqXjKxUg/o+M1EU7WK6NvtAn3SuoRxj7BJIHZCAFNNWMxqDrg8NLI+1OjqIheSIGK0hfJnP4W9OYQlwdSuNSVTlR+RdVKYJiwZan4a7HKh9bR5cEbn6+kFTK29FYWEzH2WC94Y+GWOMqTZ4HoVqHiI8T3M5C2nEpKqw1uFKUG7Z4QpHNZlQ==|BYVoXmN5mua/gZb3vKiA6xSFYDbkqxdK+i12LccSAAlWYVcuVfwtsDjtkiHdBfztdJh/E0gc698vK5dIGFaGKmIhcEKuumSpN/Uaz6NC8nxzBptfnAyLowF47gq4/CKpeLUO1hg8uh8/o+M1EU7WK6NvtAn3SuoRxj7BJIHZCAF3hEn8E6aIl6kT6F742wFu1JVOVH5F1UpfVWfYYd9B9sWjwM/l2kQoaTwyVPRfpLYpIqxb6lfHe/RGzG12TCodTU9myBUmoJsrlGQRTR3hXSzcwB2IepOX")>  _
        Public Property Preset_General_Direct_Video() As String
            Get
                Return CType(Me("Preset_General_Direct_Video"),String)
            End Get
            Set
                Me("Preset_General_Direct_Video") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Random read (Reading thumbnail caches, subtitle files, and metadata for media pla"& _ 
            "yers); Sequential read (Streaming YouTube videos and local H.264/H.265 playback)"& _ 
            "; Sequential read (Scrubbing through timeline clips and previewing multi-cam foo"& _ 
            "tage in editing software); Sequential write (Exporting standard video projects, r"& _ 
            "endering intermediate cache files, and saving edits); Mixed random (Simultaneous "& _ 
            "timeline playback with active effects, caching, and background rendering); Sequen"& _ 
            "tial write (Exporting heavy high-bitrate ProRes/ProRes RAW final video files)")>  _
        Public Property Preset_General_Direct_Video_Descriptions() As String
            Get
                Return CType(Me("Preset_General_Direct_Video_Descriptions"),String)
            End Get
            Set
                Me("Preset_General_Direct_Video_Descriptions") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("BYVoXmN5mubRQh07gMqt/BNqS/islj/+kqNGwwhcgBdC71LWy3h1gkhsoRjdcw4zrBG3YemMifb9CMPyOTyxHdOPsaylIcS4aJDeC8yK63cgJd7rXxdVf39qZPCJgpyCYc76M+tl0Ftf/A/LLoKObo2uyvZatpUloc8AFgkFjAV09ylSHUCMzbvpP/kZN+Sx9D+waYm+kin53I08eXphx8UvEcTtg+Dc|BYVoXmN5muZmC2eSjT40iD/RYFcCLWr9GKR88mepC/eDbNKJjxWw4/n8DkHZ4FpkRuGdvEDvbb0vRCKqad4SjHFKE01tAeNaYHUb3rx3DiftT+YQdz4LmgEKm8Tm+ZUcP6PjNRFO1iujb7QJ90rqEcY+wSSB2QgBuaH8mnl+Zylhzvoz62XQWxml4qevGRigDhceXl4kgUPxYdHa7OoJF5lwctnMOK9ytR26Ve8QGzHmC7Oz481lYTopA/WFDE16wypMSwLaP3w=|BYVoXmN5muZmC2eSjT40iD/RYFcCLWr9v/VDQRzUOlqDbNKJjxWw4/n8DkHZ4FpkRuGdvEDvbb0vRCKqad4SjHFKE01tAeNaAQMmilJ1xm7w5UaDGPY3fzd1Xn/clIUF54EPsLMXgFYsZXBEjHsv8ILgM0cPQkabaskDYy2+WWkY+/Vc5rBitPiTufhlyRJN9AGOalF45jk4v7M0nIpggqa3rXcc3gudEzH2WC94Y+GWOMqTZ4HoVqHiI8T3M5C2nEpKqw1uFKUG7Z4QpHNZlQ==|BYVoXmN5muYV55I1Bn8blgHvO03nTt3wpAiQvpjkqg54IZhiTVU8n1DhKM5XNOl2gtpSUXy0C6OoxjhqonFykdxWV+PQttxzQfSkR+61S62reiYbdPLImzY+yjm1ccX/TRPy8x/YLkRpRjFYTKG6Xio9EkjUr5C66mIuwimqP5gMSE7IGHCOr1sWZtEbBTN7/uE34+bW/dLKh9bR5cEbn6+kFTK29FYW7t4MhEn2tCWWOMqTZ4HoVhIqzWXe/MCEnEpKqw1uFKU7XiiW5VJUGA==|BYVoXmN5muYV55I1Bn8blgHvO03nTt3wv6T2aCeLa9J4IZhiTVU8n1DhKM5XNOl2gtpSUXy0C6OoxjhqonFykdxWV+PQttxzcLXtxux/t0VsL8nz4aSfUAupOXLchSXtPNx0AM3cqGWd06+lPOXan2pKq3hZxBLIz6TGwj/PO+AIgz51enCCH10gx/RdAsx0oDKQL6pWCSpsS4IdQOJQq8ENqCI/Y1wc/vv9quJsyv+rbyUY7udqPiv2odlchZDlnEpKqw1uFKUG7Z4QpHNZlQ==|BYVoXmN5mubRQh07gMqt/A5WdVuy7Z6THhwIr0bENBJEo3ujVwmaV4Ns0omPFbDj+fwOQdngWmRG4Z28QO9tvS9EIqpp3hKMcUoTTW0B41rX8sUnGzn/HKhyzMP3YwRWNj7KObVxxf9NE/LzH9guRGlGMVhMobpeKj0SSNSvkLpwjRFkMlzLu4WyDIm6UD2friaFwFF1EgmUGHLMp0PP5F/8D8sugo5uja7K9lq2lSWS7TBNK4cAmnT3KVIdQIzNXtMYEjCsBsL0P7Bpib6SKS3/zivFg/4pxS8RxO2D4Nw=|BYVoXmN5muboBo+/WTcYmzy1nBAvkjwAQz/cLwBkkKF3BSeXlOFCAYNs0omPFbDj+fwOQdngWmRG4Z28QO9tvS9EIqpp3hKMcUoTTW0B41oSZXp4rEpos7z10c0C1DqYxJadctaHzNrgrzLR4PDS9OeBD7CzF4BWLGVwRIx7L/CC4DNHD0JGmxSN59b/zySEOCONdjPpe4X5Kj8dc8NePMmYvYQSuAKg+JO5+GXJEk11C3UbKJmvUsWjwM/l2kQoaTwyVPRfpLZ1hS5UPuyIk/RGzG12TCodTU9myBUmoJuYC84OCTYPWSzcwB2IepOX")>  _
        Public Property Preset_General_Direct_Files() As String
            Get
                Return CType(Me("Preset_General_Direct_Files"),String)
            End Get
            Set
                Me("Preset_General_Direct_Files") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Random read (Scanning directory structures, reading file attributes, indexing file"& _ 
            "s); Sequential read (Reading small to medium files for compression into ZIP/RAR/"& _ 
            "7z archives); Sequential write (Extracting small to medium files from archives, "& _ 
            "expanding compressed assets); Sequential read (Reading large files/images during "& _ 
            "local drive copies and backup creation); Sequential write (Writing large files/im"& _ 
            "ages to local storage during file transfers and backups); Mixed random 50% read /"& _ 
            " 50% write (Simultaneous folder duplication, copying thousands of small mixed fil"& _ 
            "es); Mixed random 70% read / 30% write (Performing differential local backups, sy"& _ 
            "nc operations, and file deduplication)")>  _
        Public Property Preset_General_Direct_Files_Description() As String
            Get
                Return CType(Me("Preset_General_Direct_Files_Description"),String)
            End Get
            Set
                Me("Preset_General_Direct_Files_Description") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("BYVoXmN5muZaozHB1sKSJyye/pmOqbTqvptWFSnXof1WYVcuVfwtsDjtkiHdBfztdJh/E0gc69/XLOjSx/Myn6hQHxa9hilml5EOSnvhgLZzEGQQ65qalNI1KiTqvPLMCIM+dXpwgh+kg9nJXPLqel/4pic+Ay2lAoBScURp3BM8deUQHFKQqjb1Gcds7LKWKl7uJnfzncSfDJkCx7jQyaO8yS6rZz7d|BYVoXmN5muZaozHB1sKSJyye/pmOqbTq7phn/QjMLJVWYVcuVfwtsDjtkiHdBfztdJh/E0gc698vK5dIGFaGKvVYs/GXYRBm4W7tsaUSugz34rwQNnhi43bTqQdh5WCFaV5fuW5unuQq8DT7LwIA7FdI//C8PmsBm6+ISgn69OVEPdZf9KYv+1/8D8sugo5uja7K9lq2lSWS7TBNK4cAmnT3KVIdQIzNXtMYEjCsBsL0P7Bpib6SKS3/zivFg/4pxS8RxO2D4Nw=|BYVoXmN5muZrrHRvzgMs0WIK7XimxcFpud1CCzWz3JeoNcQtCpcQxELvUtbLeHWCSGyhGN1zDjOsEbdh6YyJ9kxs2hB0odAVv2lwAmDPV2//phwle5cGv8TRcHEd7Y3OC6k5ctyFJe083HQAzdyoZZ3Tr6U85dqfakqreFnEEsiax8T9Som1eZeYzEMpB1DKcJA83QBVHgUIgz51enCCHxZIglucJpk+DTZ1KJw8Yv71d1se8BV9Vzx15RAcUpCq940D47FwiikqXu4md/OdxKMEsYDALhrAo7zJLqtnPt0=|BYVoXmN5mualWUL/e2RIGp1wgealblUHOKEIi+hw/t94Y4C0tVBxL4Ns0omPFbDj+fwOQdngWmRG4Z28QO9tvS9EIqpp3hKM3KUA9VUXWelFSWdSNSUVt7g1yPoYdkbBcIl2dWvPRC++QycSdOJLRT+j4zURTtYro2+0CfdK6hHGPsEkgdkIAU01YzGoOuDw0sj7U6OoiF5IgYrSF8mc/mZDTAqoHeSq1JVOVH5F1UqCIYKJfFwfc8qH1tHlwRufxI80z/+RqVsH+pysngZVAZY4ypNngehWoeIjxPczkLacSkqrDW4UpQbtnhCkc1mV|BYVoXmN5muYu+wHpMyTogEtrJA0zRNgnpAiQvpjkqg54IZhiTVU8n1DhKM5XNOl2gtpSUXy0C6OoxjhqonFykY1jmKPOp0zZqsPO/dGuQiBR/CPc+n2+B0ZZKtGFzgurKHgMtRCp9rBNE/LzH9guRGlGMVhMobpeKj0SSNSvkLrqYi7CKao/mAxITsgYcI6vAOb8QHsG8Ird1RWwyTpik9Y2aVudY2FUdPcpUh1AjM3ags8VMpAwDfQ/sGmJvpIpQyyU2W7m7vLFLxHE7YPg3A==|BYVoXmN5muYAXzJ8HEloHBqn9PhHCUSe0oYuzOaWEW1C71LWy3h1gkhsoRjdcw4zrBG3YemMifZMbNoQdKHQFfY1Z8lRScfJD44p+YzccDnfYxjl5Sfr+4fe3ZDsirebWBI/cP/Q1t+AP07PdfwfTp3LHzmRCD+CMmlPEj91o31X/9EvdNsaEFWQJvDN9rCLDTcgeX5Hzs3hWobqroBJN5lwctnMOK9ytR26Ve8QGzHmC7Oz481lYTopA/WFDE16wypMSwLaP3w=|BYVoXmN5mubZqqPAtfJMfkB7ETBAty0lqfrXCOdFsJVWYVcuVfwtsDjtkiHdBfztdJh/E0gc698vK5dIGFaGKore/zh3Ozyj0GjrFJ4P/VG/9UNBHNQ6WgupOXLchSXtPNx0AM3cqGWd06+lPOXan2pKq3hZxBLIaRtmVFot6QzSIXPlQ/tFBNnyWEhH/oJTGBc707b1w0f2Ju8mobaBRPoSLrx3kRRveHvdzMppycXbCb4HfIW7Y9FA/l7HtHOMxS8RxO2D4Nw=|BYVoXmN5muZaozHB1sKSJyImg7Kdmx5cOKEIi+hw/t93BSeXlOFCAYNs0omPFbDj+fwOQdngWmRG4Z28QO9tvS9EIqpp3hKM3KUA9VUXWemcjT7NZtFukE/YO/RzhkyAh97dkOyKt5tYEj9w/9DW34A/Ts91/B9OncsfOZEIP4IN3JkmUjrcrxf+DxnsF/wuQdDaqHyAVQfGofm6/f10bPyhsObVmHByXmp8zYEy6HdfoNqK8ANAJnT3KVIdQIzNXtMYEjCsBsL0P7Bpib6SKf0JlN8ZWIIPxS8RxO2D4Nw=")>  _
        Public Property Preset_General_Direct_Developer() As String
            Get
                Return CType(Me("Preset_General_Direct_Developer"),String)
            End Get
            Set
                Me("Preset_General_Direct_Developer") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Random read (Reading thousands of small source code files, header files, and AST no"& _ 
            "des in parallel); Random write (Generating small object files (.o/.obj), PDB debu"& _ 
            "g symbols, and local build cache); Mixed random 80% read / 20% write (Git status/"& _ 
            "diff operations, tree traversal, and index file updates); Mixed random 60% read /"& _ 
            " 40% write (Parallel compilation across multiple CPU cores in C/C++, C#, and .NET"& _ 
            " Core projects); Sequential read (Restoring NuGet/npm/Cargo packages, loading ext"& _ 
            "ernal libraries, and dependencies); Sequential write (Linking binaries, generatin"& _ 
            "g executables (.exe/.dll), and packaging build output); Sequential read (Loading "& _ 
            "heavy SDK assemblies, Roslyn compiler binaries, and framework symbols); Mixed ran"& _ 
            "dom 70% read / 30% write (IDE background indexing, IntelliSense workspace caching"& _ 
            ", and real-time code analysis)" & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(10) & "Ini, TOML")>  _
        Public Property Preset_General_Direct_Developer_Description() As String
            Get
                Return CType(Me("Preset_General_Direct_Developer_Description"),String)
            End Get
            Set
                Me("Preset_General_Direct_Developer_Description") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("BYVoXmN5muYHNWFMEXMjC/OnC9+/vLFIE+no8FS812yDbNKJjxWw4/n8DkHZ4FpkRuGdvEDvbb0LqTly3IUl7TzcdADN3KhlndOvpTzl2p9qSqt4WcQSyJrHxP1KibV5Sn26QKuzDyXUlU5UfkXVSpGM9FzWy3B3bEuCHUDiUKuZcHLZzDivctH0L6sn/gcd5guzs+PNZWF+ny5jnZ3rW8MqTEsC2j98|BYVoXmN5muYHNWFMEXMjC/OnC9+/vLFIxNFwcR3tjc6DbNKJjxWw4/n8DkHZ4FpkRuGdvEDvbb0vRCKqad4SjIXwBHhnInmyRz7DeC82tB76KnWmMC4rGdivBuhaB3Oq54EPsLMXgFYsZXBEjHsv8ILgM0cPQkabFI3n1v/PJIQg82Wm/Z2z4giDPnV6cIIfpIPZyVzy6npf+KYnPgMtpTy3X6mEz2NAPHXlEBxSkKpHLHcrC2sM1ype7iZ3853EnwyZAse40MmjvMkuq2c+3Q==|BYVoXmN5mubQ+YUZf062FzuU0Iij467hTuLi2tQ05ddC71LWy3h1gkhsoRjdcw4zrBG3YemMifZMbNoQdKHQFY8o8ZzujLuGzFy2D3VrOPf7C5RIULXU35QfYRLsCpIOP6PjNRFO1iujb7QJ90rqEcY+wSSB2QgBuaH8mnl+Zylhzvoz62XQWxml4qevGRigDhceXl4kgUPhWobqroBJN5lwctnMOK9ytR26Ve8QGzHmC7Oz481lYSgWJ0x7ZKhcAYf50kdmD79O26bCVNexrg==|BYVoXmN5muahArcP5yvJ/VjvC+gTzd7f9TC3+fe/8fyyDtIzcXNYabXrJCO3bj9fWRqoB/QeDXZNtSBY9vCMmQ0phe79gvsZ0pHv1U0Ko2gjXdyZ6+5Ybkx6brBvJG+LN3Vef9yUhQXngQ+wsxeAVixlcESMey/wguAzRw9CRpsUjefW/88khDgjjXYz6XuF+So/HXPDXjwSdwNgSa0GCfiTufhlyRJNus0cAu2kbG/Fo8DP5dpEKGk8MlT0X6S2dYUuVD7siJP0RsxtdkwqHU1PZsgVJqCbK5RkEU0d4V0s3MAdiHqTlw==|BYVoXmN5muaqdX9hPB2p+MSAyKzU5PF1+VoC+3O/EFuDbNKJjxWw4/n8DkHZ4FpkRuGdvEDvbb0vRCKqad4SjIXwBHhnInmy/w1dIan1JQ++h4rWlZ1GAV0CNIrWLlXeqAmK0Q3R3rbXLOjSx/Myn6hQHxa9hilml5EOSnvhgLZzEGQQ65qalOrFr73PsZ0A+JO5+GXJEk11C3UbKJmvUsWjwM/l2kQoaTwyVPRfpLYpIqxb6lfHe/RGzG12TCodTU9myBUmoJsrlGQRTR3hXSzcwB2IepOX|BYVoXmN5muahArcP5yvJ/e3P7sD9nDbnv6T2aCeLa9J4IZhiTVU8n1DhKM5XNOl2gtpSUXy0C6OoxjhqonFykZszpmHpQpql1Wn3RIinz9M6idyJUFxFXBOxOphYknW3TRPy8x/YLkRpRjFYTKG6Xio9EkjUr5C64ewnm3ypgCpEPdZf9KYv+13rnU/Ta8XBlE5TJI5tyD04v7M0nIpggmeQ9ZDBp/8M7t4MhEn2tCWWOMqTZ4HoVrO9xBU1dA8XnEpKqw1uFKU7XiiW5VJUGA==|BYVoXmN5mubQ+YUZf062F538JdF3eNqaXShCE3DccdlfzFE/VuULZLXrJCO3bj9fWRqoB/QeDXZNtSBY9vCMmQ0phe79gvsZ0pHv1U0Ko2gGVUNhxSJBW3RzZif8KVSWArBcqXjKxUg/o+M1EU7WK6NvtAn3SuoRxj7BJIHZCAFNNWMxqDrg8NLI+1OjqIheSIGK0hfJnP4BM9o/TWF7TNSVTlR+RdVKYJiwZan4a7HKh9bR5cEbn6+kFTK29FYWe/N/i85STxmWOMqTZ4HoVhIqzWXe/MCEnEpKqw1uFKU7XiiW5VJUGA==|BYVoXmN5muatraOfDebBAPqLI7NoAEsPv6T2aCeLa9J4IZhiTVU8n1DhKM5XNOl2gtpSUXy0C6OoxjhqonFykZszpmHpQpqlXaVjCi0eQnCim8Zr7yzN+gDLE1fx0wQYaawqfxX1Aqs/o+M1EU7WK6NvtAn3SuoRxj7BJIHZCAF3hEn8E6aIl6kT6F742wFu1JVOVH5F1Uqsn13zGcGd5cWjwM/l2kQoaTwyVPRfpLYpIqxb6lfHe/RGzG12TCodTU9myBUmoJv7wTEki/DgHCzcwB2IepOX")>  _
        Public Property Preset_General_Direct_Design() As String
            Get
                Return CType(Me("Preset_General_Direct_Design"),String)
            End Get
            Set
                Me("Preset_General_Direct_Design") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Random read (Reading CAD parts metadata, layer info, font libraries, and plugin config files); Random write (Saving undo history, updating thumbnail caches, and auto-recovery save points); Sequential read (Loading 2D vector layouts, AutoCAD DWG/DXF drawings, and Photoshop PSD layers); Mixed random 80% read / 20% write (Loading complex 3D assembly parts in SolidWorks/Inventor with linked sub-components); Sequential read (Fetching high-resolution textures, 3D mesh geometry, and HDRI environment maps); Sequential write (Exporting rendered 3D scenes, rasterizing high-DPI graphics, and saving project files); Mixed random 50% read / 50% write (Photoshop and Premiere scratch disk activity, swap file operations, and active memory page paging); Sequential write (Exporting CAD production assemblies, generating STL/OBJ 3D print models, and PDF plot publishing)")>  _
        Public Property Preset_General_Direct_Design_Description() As String
            Get
                Return CType(Me("Preset_General_Direct_Design_Description"),String)
            End Get
            Set
                Me("Preset_General_Direct_Design_Description") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("BYVoXmN5muZzkVCw3rwO495z7HpWt7B4m1OAPmEdYi5H74SAWB7q5HghmGJNVTyfUOEozlc06XaC2lJRfLQLo3bTqQdh5WCFaV5fuW5unuQq8DT7LwIA7FdI//C8PmsBB6QIDlprbtopgMFaSah7N4uA3qfh8YPfHUSYgqW3rllixYjfCvPA68WjwM/l2kQoaTwyVPRfpLZ1hS5UPuyIk/RGzG12TCodTU9myBUmoJvZK8xfT91IejteKJblUlQY|BYVoXmN5mub3XtDWb22BgQNaEK6nBgBwXQI0itYuVd5fSJ506oCpy1ZhVy5V/C2wOO2SId0F/O10mH8TSBzr3y8rl0gYVoYqRrskt/nbgztLayQNM0TYJ7ndQgs1s9yXPunZDXiUYdX9CMPyOTyxHdOPsaylIcS4aJDeC8yK63cgJd7rXxdVf+jHDWuaUX6cY/Fh5ecuP4IIk7M+h+Sgr9Ihc+VD+0UE9DoJC76FWDkosJYMZcM+FvyqwVyrqAIPPHXlEBxSkKo29RnHbOyylipe7iZ3853EtVF/Wjcs45AhzlgjlFR+8Q==|BYVoXmN5mub3XtDWb22BgWxW59HN+9VU+i12LccSAAlWYVcuVfwtsDjtkiHdBfztdJh/E0gc698vK5dIGFaGKnuf2lnjL7K+4sNSkGV9ZXybU4A+YR1iLkfvhIBYHurkdtOpB2HlYIVpXl+5bm6e5CrwNPsvAgDsV0j/8Lw+awGzT+YDBLnepB1EmIKlt65Zsq20onKvpNvFo8DP5dpEKNoO/s9F/FdbXI6h2SbTO6/0RsxtdkwqHU1PZsgVJqCbK5RkEU0d4V07XiiW5VJUGA==|BYVoXmN5muaQDKGNXjQpkjxhGY+aoP1Bm1OAPmEdYi4+Whx6h7n4N3ghmGJNVTyfUOEozlc06XaC2lJRfLQLo6jGOGqicXKRvkJuZ0OmU+kTakv4rJY//s5ssxgJ84XE/QjD8jk8sR3Tj7GspSHEuGiQ3gvMiut3ICXe618XVX/oxw1rmlF+nGPxYeXnLj+CuMNmyaHeddrSIXPlQ/tFBLGmnE0zXp+1yxg9lELvDlHn+RY/2HQ7D/oSLrx3kRRvyOoObKFhdrrbCb4HfIW7Y873P14BVQ6fxS8RxO2D4Nw=|BYVoXmN5muZ5O9THnWAq8aVgUkVcleYfCLj2bUEI9G8xtu81HzrR88L0YmMPL998csuWh8IT/zCi0F4IUSRkjZAMoY1eNCmSPGEZj5qg/UGbU4A+YR1iLj5aHHqHufg3dtOpB2HlYIVpXl+5bm6e5CrwNPsvAgDsV0j/8Lw+awEI+6orkblppF+gqLRq6tvpQuquwsPBA7nFo8DP5dpEKGk8MlT0X6S2dYUuVD7siJP0RsxtdkwqHU1PZsgVJqCbmAvODgk2D1ks3MAdiHqTlw==|BYVoXmN5muZ5O9THnWAq8bsNYLYak0nw+i12LccSAAlWYVcuVfwtsDjtkiHdBfztdJh/E0gc698vK5dIGFaGKhFGyHX+5bBAYbDnyAVYFAKp+tcI50Wwldcs6NLH8zKfqFAfFr2GKWaXkQ5Ke+GAtnMQZBDrmpqUpWI5ZayBI75foKi0aurb6ULqrsLDwQO5xaPAz+XaRCiNNwAG2FgqPQabkbLXrOjar777V3Ax0gr3GQp5BjTuy5I5pfye0Pxeo7zJLqtnPt0=|BYVoXmN5mubtuX9fjyC29t+/ekp82eSLpAiQvpjkqg54IZhiTVU8n1DhKM5XNOl2gtpSUXy0C6OoxjhqonFykXhyrrTamQDaK0yG/6sm2hrObLMYCfOFxP0Iw/I5PLEd04+xrKUhxLhokN4LzIrrdyAl3utfF1V/llufiC5gKTodRJiCpbeuWaV20XimpPQrDTZ1KJw8Yv6BSAo/9bdNyfoSLrx3kRRvsMxufbL5227bCb4HfIW7Y873P14BVQ6fxS8RxO2D4Nw=|BYVoXmN5muZGHSIFEVgpJRSFYDbkqxdK+i12LccSAAlWYVcuVfwtsDjtkiHdBfztdJh/E0gc698vK5dIGFaGKixklJmqYsWiK0yG/6sm2hpT8SMamWZuCP0Iw/I5PLEd04+xrKUhxLhokN4LzIrrdyAl3utfF1V/Rue6+on4wovSIXPlQ/tFBMaqad3mRbfuDdq0pa0JPTzm8eZat6yBovoSLrx3kRRveHvdzMppycXbCb4HfIW7Y873P14BVQ6fxS8RxO2D4Nw=")>  _
        Public Property Preset_General_Direct_Database() As String
            Get
                Return CType(Me("Preset_General_Direct_Database"),String)
            End Get
            Set
                Me("Preset_General_Direct_Database") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Mixed random 70% read / 30% write (SQLite transactions, desktop app DB operations, and low-latency local lookup tables); Mixed random 70% read / 30% write (Standard Microsoft SQL Server page size (8KB) OLTP transactional processing and concurrent queries); Sequential write (Transaction log flushing (WAL / LDF / REDO logs) requiring ultra-low disk latency); Mixed random 60% read / 40% write (Heavy enterprise database workloads including Oracle DB block access and PostgreSQL high-concurrency OLTP); Sequential read (Index scans, range queries, and table scans across medium-to-large relational tables); Sequential write (Database checkpoint operations, lazy writer buffer flushes, and tempdb spill processing); Sequential read (Large-scale data warehousing, OLAP analytical queries, and complex report generation); Sequential write (Full and differential database backups, transaction log archiving, and DB restoration operations)")>  _
        Public Property Preset_General_Direct_Database_Description() As String
            Get
                Return CType(Me("Preset_General_Direct_Database_Description"),String)
            End Get
            Set
                Me("Preset_General_Direct_Database_Description") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("BYVoXmN5muYYGMg1TcWHEHq82QA5FRhsa9PRiLK5uN6yDtIzcXNYabXrJCO3bj9fWRqoB/QeDXZNtSBY9vCMmZ8HHGlZ+BK4WBI/cP/Q1t+AP07PdfwfTp3LHzmRCD+CDdyZJlI63K8X/g8Z7Bf8Lg4pppT1K/LQxqH5uv39dGz8obDm1Zhwcl5qfM2BMuh35vHmWresgaL6Ei68d5EUb8jqDmyhYXa62wm+B3yFu2PO9z9eAVUOnyHOWCOUVH7x|BYVoXmN5muYYGMg1TcWHEAn4qX0bX3gMcwabX5wMi6MBeO4KuPwiqV1pI5nPlyGDQ3orGq2Z3CINvr6MQ6qcTVY+fYQUqWhjEO3BnWVUmuGE2ngLbCs3zdsJK+qeA82RHhwIr0bENBKLF7446CagKwupOXLchSXtPNx0AM3cqGWd06+lPOXan2pKq3hZxBLImsfE/UqJtXmXmMxDKQdQyiruvTXmD5mOCIM+dXpwgh+kg9nJXPLqel/4pic+Ay2lgUgKP/W3Tcn6Ei68d5EUb4ea4jSKIRGk9D+waYm+kilDLJTZbubu8sUvEcTtg+Dc|BYVoXmN5muYnHKyM45mcVga9P4zL/ein2vQObDf3f4mDbNKJjxWw4/n8DkHZ4FpkRuGdvEDvbb0vRCKqad4SjFUQrfemlguX9vBFHaur1/8QySoWql0aVLndQgs1s9yXPunZDXiUYdX9CMPyOTyxHdOPsaylIcS4aJDeC8yK63cgJd7rXxdVf0bnuvqJ+MKL0iFz5UP7RQT0OgkLvoVYOSiwlgxlwz4W7R77zEq6Tps5GKmkQynwc6+++1dwMdIK9xkKeQY07suSOaX8ntD8XizcwB2IepOX|BYVoXmN5muY5BeMPySgPZ21cFJMLw61bcwabX5wMi6Na9zzhkxvRxElz2LIPNNz9Q3orGq2Z3CINvr6MQ6qcTVY+fYQUqWhjEO3BnWVUmuH0Xu4IXOPkPslonx7OQziozmyzGAnzhcT9CMPyOTyxHdOPsaylIcS4aJDeC8yK63cgJd7rXxdVf+jHDWuaUX6cY/Fh5ecuP4IgpoyyiMe5vNIhc+VD+0UEsaacTTNen7XLGD2UQu8OUYFICj/1t03J+hIuvHeRFG/I6g5soWF2utsJvgd8hbtjJzEOjsEC0UkhzlgjlFR+8Q==|BYVoXmN5mubtK09tDJmDQ538JdF3eNqaXShCE3DccdmyDtIzcXNYabXrJCO3bj9fWRqoB/QeDXZNtSBY9vCMmQ0phe79gvsZUF9//DNmU7YKWrE0BC9SvwUJZOY1F4IDOKEIi+hw/t/Jb8ZoaiLi4QupOXLchSXtPNx0AM3cqGWd06+lPOXan2pKq3hZxBLImsfE/UqJtXmXmMxDKQdQynCQPN0AVR4FCIM+dXpwgh9NJ1EodzJjbsRXis/3xknjX6DaivADQCZ09ylSHUCMzV7TGBIwrAbC9D+waYm+kin53I08eXphx8MqTEsC2j98|BYVoXmN5muY5BeMPySgPZ1jvC+gTzd7fbC/J8+Gkn1CDbNKJjxWw4/n8DkHZ4FpkRuGdvEDvbb0vRCKqad4SjFUQrfemlguXcxDNTGxlhWoDWhCupwYAcF0CNIrWLlXeqAmK0Q3R3rbXLOjSx/Myn6hQHxa9hilml5EOSnvhgLZzEGQQ65qalOrFr73PsZ0A+JO5+GXJEk26zRwC7aRsb8WjwM/l2kQoaTwyVPRfpLZ1hS5UPuyIk/RGzG12TCodTU9myBUmoJuYC84OCTYPWSzcwB2IepOX|BYVoXmN5muZKWUJCFAIsNgv5+p4xaE8UZBqOrwunAOuDbNKJjxWw4/n8DkHZ4FpkRuGdvEDvbb0vRCKqad4SjFUQrfemlguX0LuHGYWGxCKlYFJFXJXmHzd1Xn/clIUF54EPsLMXgFYsZXBEjHsv8ILgM0cPQkabaskDYy2+WWkY+/Vc5rBitPiTufhlyRJNdQt1GyiZr1LFo8DP5dpEKGk8MlT0X6S2dYUuVD7siJP0RsxtdkwqHU1PZsgVJqCbK5RkEU0d4V0s3MAdiHqTlw==|BYVoXmN5muY5BeMPySgPZ1ZH657kLk2CHhwIr0bENBJ3BSeXlOFCAYNs0omPFbDj+fwOQdngWmRG4Z28QO9tvS9EIqpp3hKMVRCt96aWC5fpCpPIVbVOf/IQL1Rf3jGbFUVwpyzY4rXngQ+wsxeAVixlcESMey/wguAzRw9CRpsUjefW/88khDgjjXYz6XuF+So/HXPDXjzJmL2EErgCoPiTufhlyRJN70DzljOON/kosJYMZcM+FvyqwVyrqAIPPHXlEBxSkKr3jQPjsXCKKSpe7iZ3853EnwyZAse40MkhzlgjlFR+8Q==")>  _
        Public Property Preset_General_Direct_Server() As String
            Get
                Return CType(Me("Preset_General_Direct_Server"),String)
            End Get
            Set
                Me("Preset_General_Direct_Server") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Mixed random 80% read / 20% write (Active Directory authentication, user permission"& _ 
            "s lookup, and Kerberos ticket validation); Mixed random 70% read / 30% write (Hi"& _ 
            "gh-concurrency web server request processing on IIS, static content serving, and"& _ 
            " dynamic page state caching); Sequential write (Continuous system event logging, "& _ 
            "IIS access logs, audit trail writes, and diagnostic trace recording); Mixed rando"& _ 
            "m 90% read / 10% write (Domain controller database (NTDS.dit) queries, LDAP objec"& _ 
            "t searches, and Group Policy object processing); Mixed random 80% read / 20% writ"& _ 
            "e (SMB file server concurrent access, network share file browsing, and user home "& _ 
            "directory I/O); Sequential read (Streaming static media assets, public web downlo"& _ 
            "ads, and central software deployment packages); Sequential write (Automated serve"& _ 
            "r backup snapshots, scheduled system image creation, and volume shadow copies); M"& _ 
            "ixed random 70% read / 30% write (Virtual machine disk (VHDX/VMDK) host store act"& _ 
            "ivity and multi-tenant cloud storage loads)")>  _
        Public Property Preset_General_Direct_Server_Description() As String
            Get
                Return CType(Me("Preset_General_Direct_Server_Description"),String)
            End Get
            Set
                Me("Preset_General_Direct_Server_Description") = value
            End Set
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://api.service.example/v1/dba/dbd/env/osm/com/bui/api.dba.dbd.env.osm.com.bui.asmx")>  _
        Public ReadOnly Property dba_api_dba_dbd_env_osm_bui_api_dba_dbd_env_osm_com_bui() As String
            Get
                Return CType(Me("dba_api_dba_dbd_env_osm_bui_api_dba_dbd_env_osm_com_bui"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://api.service.example/v1/dba/dbd/api.dba.dbd.asmx")>  _
        Public ReadOnly Property dba_api_dba_dbd_api_dba_dbd() As String
            Get
                Return CType(Me("dba_api_dba_dbd_api_dba_dbd"),String)
            End Get
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://api.service.example/v1/dba/dbd/env/osm/com/dui/bes/prs/cre/ars/api.dba.dbd.env.osm"& _ 
            ".com.dui.bes.prs.cre.ars.asmx")>  _
        Public ReadOnly Property dba_api_dba_dbd_env_osm_com_dui_bes_prs_cre_ars_api_dba_dbd_env_osm_com_dui_bes_prs_cre_ars() As String
            Get
                Return CType(Me("dba_api_dba_dbd_env_osm_com_dui_bes_prs_cre_ars_api_dba_dbd_env_osm_com_dui_bes_prs_cr"& _ 
                        "e_ars"),String)
            End Get
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("N/yWL+T7aaDtW46iKGWeFHX2fwj0W98IjMavW0NnZFidd7Lk+KM92/y8hva+NQd1RizwB1R0xv179AFhK1o2+QKmYmmRPi4tYcGbRBaJa6dkBalRNgs/gHC099T+wxXPsoAIfC+RQqhZitsa4xYT8BskvWFKXSIn4y/hAzxI5oUiYkCPNuL76wjpOsACPnzbe3gHje+vdCh3Vq3F52qdv+ibJeSg4Pw1pN9YqCNJu0I=|N/yWL+T7aaDtW46iKGWeFCS8I/KfLcR8pBO2u6WPWcFMCRHUgsDgcOPArStkUjen5inyqtvzYQp+j1pg+qfAjIc2GzFk7NC68mwvqWlu4+skIHqwt62besHTv2ACscqhFZX7JWVQTYAQbkCL0HG9lGqZQbBU+1T5qlAz3Ie+l7K5g3tydcHEMYAPSZnEC0MvPT+eMf6mo8GUvgKEmZCWXCg5YbiCi0C9fqC0H6CUBGZ1Fx9a8KUsVkKiqrnMl9bTOrNOQK8c+rrS+mzMC1NhnA==|N/yWL+T7aaDtW46iKGWeFAzxjb2ygYKHstc+v7/86uQHx/OXir5UZhPW3+QXpO1wyW/wmkDnl1MgGqxATY0boD0UTq7aocuzHx9Vr2QyB/C+8biqJ9sNgDkpqzvM5NDZRKVQEJfUhsPTTSEkV2kGwKiAewuLORKfTZMiZTPwoqK/OrtazcRfG6Y+WD4MqX0nwqmKygRDLCpS5LByv4TC9brVTsagHepqHjNozi0tJv+7ONbo3b/dihAxJfG4/iO8DvhEPVXrN0H2DYW/x75Zuw==|N/yWL+T7aaDtW46iKGWeFKZznaWChhwSz5+Mbip8IwYBChutB0on0k24kGnhYGACoYaLDNnSOJntoLpxp7RL5oEAW2HE0H69IoKvS8ZYhmLpEsgIOgyJ+C5oLGidR+T2lAPAtsO4Z8V5BevuAIb6KIKbzz/qIg/S9Q8wiBMezhLXAnOG2j4otjQvYSGmdVkNw8F07cGLjOi3ZeGZQGIUm4W8Ue1n/R9RV+ucKQLeGHvoeqldEpuLKQHqipRPN3SSeIs7m/+dwYSluv06bzU7yw==|N/yWL+T7aaDtW46iKGWeFODWTc+RQZrMR1xzPjY3XiRo206OcS+nYYXf98jfvPTCaYFnknGbUpO+FefwkXek4wAPra6MpUnkdzDJw3IG9xkx8dEiW9oZZbMZU9vF5I6vsFPgNCtUF64B3FXMGTpXABlJZy5H/8hqOvA13quNKthenODxn9kYr0Ax8F4qaDsk92Nfir+1xKLXBU9fOOQ/a6exbeR0Q9WWBlEUjKbztIjm6esQ38hHcJd0yfuGH7MkhuWfqjpGQmBON89lND23Eg==|N/yWL+T7aaDtW46iKGWeFMMwL34r4PmWFagG1pyMKb9bmZeYlVYk5mODXVZKaP+H+caOj+C0fTB1TvfGK/M748GtgjdTiFDKRMTJFp42SXg5QHtl+2PsJ64fxmmlQsacAsBcheaQhMvmno5pi/K8Ba1lY0LVFXmfKPgwqaGBHotFSjRBzdC2kGkOmRbyH2yDLeIYW6T2O3PE09Np4N2xuKXbzqyv2dD5x4mbYy5GkVHJafnkKrkIq88rHPBZH+E25CK2NtuE7ocJ/c1mRXDjZQ==|N/yWL+T7aaDtW46iKGWeFIg5MCv7K3ZyiVDA5KMy1vN415adzXS6xpK0yKwKc+t+E2tpj+BKM6Rw9jo5KVfI/PMxhH4evaO9/mq5KH3iwJ4KLRmhwvI+kYnPgWWEmL//neIo+hC2r0RsdPlDFhy18VuKjGF4llwKqs3HbUDsxWDf+oKX8Njdl8CZBi0Tfe6gxi+DY+goQgMWDMhI28dDog7FnVS1vheqUyW7bcMvzd86rJ9JiFkxwyO/bL8edVcXfYSFhOdBr76BnJpU//nUmA==|N/yWL+T7aaDtW46iKGWeFEf+vbiAZpRhJUUC+5qwnaRWruqFhlH7H7jBPcnFM7Onz7ydJ6Xs7z+Jw1KGA9rGKANoWbOnQkHSPoJFVK7OdbH7qGMqTumN9PWTjAuQDdSAFMUp2Nl2wWqr9/6jARPlxFvxmViVBmJlZ/uzcgR6SaN8n58DLyBFIaxLzXxhqfGX1soQijjUqIFSxud+V8/RY8CFQQWNzg84ctJ5tstUyRRSGtJJjYfkfzPTSmyogZnQfraYJH4upUpIL5wwD+y0LA==")>  _
        Public Property Preset_General_Direct_Standard() As String
            Get
                Return CType(Me("Preset_General_Direct_Standard"),String)
            End Get
            Set
                Me("Preset_General_Direct_Standard") = value
            End Set
        End Property
        
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://api.service.example/v1/dba/dbd/env/osm/com/dui/bes/api.dba.dbd.env.osm.com.dui.bes."& _ 
            "asmx")>  _
        Public ReadOnly Property dba_api_dba_dbd_env_osm_com_dui_bes_api_dba_dbd_env_osm_com_dui_bes() As String
            Get
                Return CType(Me("dba_api_dba_dbd_env_osm_com_dui_bes_api_dba_dbd_env_osm_com_dui_bes"),String)
            End Get
        End Property
    End Class
End Namespace
