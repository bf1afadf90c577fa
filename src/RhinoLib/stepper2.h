/* One stepper on the L293D (PD3 to PD6, enables PB3 and PD7); steps is steps per revolution. */
void STEPINIT(unsigned int steps);
void STEP1PLUS(void);
void STEP1MINUS(void);
void STEP1POS(unsigned int steps, unsigned char dir, unsigned int rpm);
