/* 2 hobby servos on PC6 and PC7, pulses timed by Timer1; servo numbers 0 to 1. */
#define TOTALS 2
void SERVOINIT(void);
void SERVOPOSITION(unsigned char servo, unsigned char position, unsigned char speed);
