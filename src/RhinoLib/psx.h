/* PlayStation 2 controller: ATT on PB4, CMD on PB5, DATA on PB6, CLK on PB7. */
void PSXINIT(void);
void PSXPOLL(void);
