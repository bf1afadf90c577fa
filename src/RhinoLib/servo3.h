/* 4 hobby servos on PC4 to PC7, pulses timed by Timer1; servo numbers 0 to 3. */
#define TOTALS 4
void SERVOINIT(void);
void SERVOPOSITION(unsigned char servo, unsigned char position, unsigned char speed);
