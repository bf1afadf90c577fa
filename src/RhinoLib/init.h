/* Rhino board basics: LED1 (PB0), LED2 (PB1), SWITCH1 (PB2, pressed pulls it low) and delays. */
void INIT(void);
void LED1ON(void);
void LED1OFF(void);
void TOGGLELED1(void);
void LED2ON(void);
void LED2OFF(void);
void TOGGLELED2(void);
char SWITCH1ON(void);
char SWITCH1OFF(void);
void DELAYMS(unsigned int ms);
void DELAYUS(unsigned int us);
